Imports LorlaZo.Mod_Declarations
Imports LorlaZo.Mod_Outils
Imports LorlaZo.Mod_SolutionsDecoupeHConstante

Partial Public Class Frm_SectionsNewBase
    Inherits System.Windows.Forms.Form
    'Frm de choix de profil ou saisie utilisateur

    'Variables locales
    ' Pour déterminer le mode d'ouverture de la fenêtre
    ' lWizard = true si appelée en tant que frm de Wizard : déclenchements en chaine
    ' lWizard = false si appelée en tant que frm accessible : simple consultation
    ' Les deux sections en cours de traitement

    'Pour la prise en compte de smartbeam
    ' Pour la forme de la section


    ' Catalogue
    'Variables pour chaine de caractère

    'Gestion des threads
    'Gestion Sphere Progress
    'Gestion des limites d'ACB+ sur acier disponible

    Public Delegate Sub MontrerEnCours()

    Public Delegate Sub DisplayDiameterMax(ByVal DiaMin As Double, ByVal DiaMax As Double, ByVal lEnviron As Boolean)
    Public Delegate Sub DisplayHauteursMax(ByVal hMin As Double, ByVal hMax As Double, ByVal lEnviron As Boolean)
    Public Delegate Sub DisplayRCourbureMin(ByVal RCMin As Double)

    Public Enum EnuChord As Integer
        TopChord = 0
        BotChord = 1
    End Enum

    Public Enum EnuDimSection As Integer
        Hauteur = 0
        LargeurSem = 1
        EpSem = 2
        EpAme = 3
        RayonC = 4
        All = 5
    End Enum

    Public Enum EnuDrawProperty As Integer
        Fy = 0
        Fu = 1
    End Enum

    Public Structure strucAcierLocal
        Public Nuance As String
        Public Qualite As String
        Public Reduc As String
        Public lAvailable As Boolean
    End Structure

    Public Structure struc_ZoneAff
        Public Min As Single
        Public Max As Single
    End Structure

    ''' <summary>
    ''' Validates the inputs, then writes the working sections into the current beam, adapts the
    ''' beam if its section changed, and checks the curvature radius. It then picks the next window:
    ''' the cutting window in wizard mode, or none when the form is only for viewing. Nothing is
    ''' saved when validation fails or the user cancels a warning.
    ''' </summary>
    Private Sub cmd_Valider_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmd_Valider.Click
        Dim lModifSection As Boolean = False
        If ValideSaisie() Then
            ' The height is read before TransfertSaisie, which overwrites SectionSup, so
            ' AdaptePoutreForNewSection can still see the top chord's previous height.
            Dim HtOld As Double = tabPoutres(iPoutreEnCours).SectionSup.Ht
            TransfertSaisie(lModifSection)
            ' This flag is the lModif value handed back by TransfertSaisie, so changes reported
            ' only through lModifAutre do not adapt the beam.
            If lModifSection Then
                tabPoutres(iPoutreEnCours).AdaptePoutreForNewSection(HtOld)
            End If
            ' Runs after the transfer so that it checks the beam's stored radius and opening data
            ' against the sections just chosen.
            TraitementPoutresCourbes(tabPoutres(iPoutreEnCours))
            If lWizard Then
                iComWnd = Enu_Fenetre.Decoupe
            Else
                iComWnd = Enu_Fenetre.Nulle
            End If
            ' Remembers the chord tab that is open so it can be used when the window is shown
            ' again.
            LastIndexWindow.CrossSection = TabChord.SelectedIndex
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Runs the checks in order, and each runs only while lValide is still True, so the user sees
    ''' at most one refusal. When a limit's lCritere flag is set, exceeding it blocks with an OK
    ''' box. Otherwise an OK/Cancel box is shown and only Cancel blocks. The ratio checks apply only
    ''' to asymmetric beams.
    ''' </summary>
    Private Function ValideSaisie() As Boolean
        Dim lValide As Boolean = True
        Dim Rep As DialogResult
        Dim strMsg As String
        If Not lSymetric And lValide Then
            Dim AireInf As Single
            Dim AireSup As Single = CSng(MySectionSup.Bf * MySectionSup.Tf)
            AireInf = CSng(MySectionInf.Bf * MySectionInf.Tf)
            ' Dividing the larger area by the smaller keeps the ratio at 1 or more whichever
            ' flange is bigger. Example: 300×20 = 6000 over 200×15 = 3000 gives 2.00. A single
            ' zero area gives Infinity, which exceeds any limit.
            Dim RatioAire As Single = Math.Max(AireSup, AireInf) / Math.Min(AireSup, AireInf)
            If RatioAire > LimitesACB.RatioAireSemellesMAXI Then
                ' The template's first placeholder receives the actual ratio and the second
                ' receives the limit, both with two decimals.
                strMsg = RemplaceDollar(strRatioMaxi, Format(RatioAire, "0.00"))
                strMsg = RemplaceDollar(strMsg, Format(LimitesACB.RatioAireSemellesMAXI, "0.00"))
                If LimitesACB.lCritere_RatioAireSemelles Then
                    lValide = False
                    MessageBox.Show(strMsg, InfoACB.Titre, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Else
                    ' In warning mode the confirmation question is added on a new line so the user
                    ' can still accept the ratio.
                    strMsg = strMsg & vbCr & strConfirm
                    Rep = MessageBox.Show(strMsg, InfoACB.Titre, MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)
                    If Rep = DialogResult.Cancel Then
                        lValide = False
                    End If
                End If
            End If
        End If
        If Not lSymetric And lValide Then
            ' Same rule for section heights. Example: 600 and 400 give 1.50, which is tested
            ' against RatioHauteurProfileMAXI.
            Dim RatioHauteur As Single = CSng(Math.Max(MySectionSup.Ht, MySectionInf.Ht) / Math.Min(MySectionSup.Ht, MySectionInf.Ht))
            If RatioHauteur > LimitesACB.RatioHauteurProfileMAXI Then
                strMsg = RemplaceDollar(strRatioHauteurMaxi, Format(RatioHauteur, "0.00"))
                strMsg = RemplaceDollar(strMsg, Format(LimitesACB.RatioHauteurProfileMAXI, "0.00"))
                If LimitesACB.lCritere_RatioHauteurProfile Then
                    lValide = False
                    MessageBox.Show(strMsg, InfoACB.Titre, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Else
                    strMsg = strMsg & vbCr & strConfirm
                    Rep = MessageBox.Show(strMsg, InfoACB.Titre, MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)
                    If Rep = DialogResult.Cancel Then
                        lValide = False
                    End If
                End If
            End If
        End If
        ' Grade compatibility is checked only when both the section and its steel come from the
        ' catalogue. User-defined entries skip the check.
        If lValide AndAlso (Not MySectionSup.lUser And Not MySectionSup.AcierNew.lUser) Then
            Dim iStdSup As Integer = MySectionSup.AcierNew.iStandart
            ' The steel's standard number is mapped through the catalogue's CorIndStd table, and 1
            ' is subtracted to index the section's iStandard array. An entry equal to 1 marks the
            ' grade as compatible. Example: a mapping to 3 reads element 2.
            Dim lCompatibleSup As Boolean = (MySectionSup.iStandard(MyCatalogue.CorIndStd(CShort(iStdSup)) - 1) = 1)
            If Not lCompatibleSup Then
                ' A symmetric beam uses one section for both chords, so the message names both
                ' chords and the bottom check below is skipped.
                If Not lSymetric Then
                    strMsg = strNuanceNoCompProfileSup
                Else
                    strMsg = strNuanceNoCompProfileBoth
                End If
                strMsg = strMsg & vbCr & strConfirm
                Rep = MessageBox.Show(strMsg, InfoACB.Titre, MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)
                If Rep = DialogResult.Cancel Then
                    lValide = False
                End If
            End If
        End If
        ' The bottom chord is checked on its own only for asymmetric beams, using the same lookup
        ' as the top chord.
        If (Not lSymetric And lValide) AndAlso (Not MySectionInf.lUser And Not MySectionInf.AcierNew.lUser) Then
            Dim iStdInf As Integer = MySectionInf.AcierNew.iStandart
            Dim lCompatibleInf As Boolean = (MySectionInf.iStandard(MyCatalogue.CorIndStd(CShort(iStdInf)) - 1) = 1)
            If Not lCompatibleInf Then
                strMsg = strNuanceNoCompProfileInf & vbCr & strConfirm
                Rep = MessageBox.Show(strMsg, InfoACB.Titre, MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)
                If Rep = DialogResult.Cancel Then
                    lValide = False
                End If
            End If
        End If
        Return lValide
    End Function

    ''' <summary>
    ''' Copies the working sections into the current beam. TransfertFrom receives the flags and they
    ''' are read afterwards. Only lModif is returned to the caller; lModifAutre only decides whether
    ''' EstModifiee is called.
    ''' </summary>
    Private Sub TransfertSaisie(ByRef lModifS As Boolean)
        Dim lModifAutre As Boolean
        Dim lModif As Boolean = False
        lModifAutre = False
        tabPoutres(iPoutreEnCours).SectionSup.TransfertFrom(MySectionSup, lModif, lModifAutre)
        Dim lModifAutreSB As Boolean, lModifSB As Boolean
        If lSmartBeam Then
            ' In SmartBeam mode the bottom chord is copied from the top section. Its flags go to
            ' lModifSB and lModifAutreSB, which are not read here, so only the top transfer and
            ' the symmetry change feed the result.
            tabPoutres(iPoutreEnCours).SectionInf.TransfertFrom(MySectionSup, lModifSB, lModifAutreSB)
        Else
            tabPoutres(iPoutreEnCours).SectionInf.TransfertFrom(MySectionInf, lModif, lModifAutre)
        End If
        ' A change in symmetry counts as a section modification even when neither section's data
        ' changed.
        If lSymetric <> tabPoutres(iPoutreEnCours).lSymetric Then
            lModif = True
        End If
        tabPoutres(iPoutreEnCours).lSymetric = lSymetric
        If lModif Or lModifAutre Then
            tabPoutres(iPoutreEnCours).EstModifiee()
        End If
        lModifS = lModif
    End Sub

    ''' <summary>
    ''' Only Type 4 beams with more than one opening are checked. LimitesFy fills FyMin and FyMax,
    ''' and only FyMax is used to compute the minimum radius from the original bottom member height,
    ''' the diameter and the bottom section. A warning is shown when the beam's radius falls below
    ''' that minimum by more than 0.00001.
    ''' </summary>
    Private Sub TraitementPoutresCourbes(ByVal MyBeam As Cls_Beam)
        Dim FyMax As Double, FyMin As Double
        If MyBeam.Type = 4 And MyBeam.Ouvertures.Count > 1 Then
            MyBeam.LimitesFy(FyMin, FyMax)
            Dim RMinimal As Double = RayonMinimalCourbure(MyBeam.HMembInfOri, MyBeam.Diametre, FyMax, MySectionInf)
            If MyBeam.RayCourbe < RMinimal - 0.00001 Then
                UserWarning(RemplaceDollar(strWarningC, GetStringInUnit(RMinimal, Enu_TypeVariable.Longueur, 3, 2, True)))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Uses its parameter, not the field of the same name. The no-product label always follows
    ''' lAvailPro. The catalogue grids, grade labels and results group follow it only for non-custom
    ''' input; in custom mode they are left as they are.
    ''' </summary>
    Private Sub MAJ_AvailablePro(ByVal lCustom As Boolean)
        etq_NoAvailablePro.Visible = Not lAvailPro
        If Not lCustom Then
            Grid_ProfilesSup.Visible = lAvailPro
            grp_DonneesFinales.Visible = lAvailPro
            GridDelivery.Visible = lAvailPro
            etq_Delivery.Visible = lAvailPro
            etq_Grade.Visible = lAvailPro
            etq_Qualite.Visible = lAvailPro
            etq_ReductionCurve.Visible = lAvailPro
            GridAciers.Visible = lAvailPro
            img_ReductionCurve.Visible = lAvailPro
        End If
    End Sub

    ''' <summary>
    ''' Restarts the background calculation each time it is called. A previous worker whose pTermine
    ''' is still False is aborted, so results from older inputs cannot overwrite newer ones.
    ''' pTermine is reset before Start so the new worker counts as running from the start.
    ''' </summary>
    Private Sub MAJ_DonneesFinales()
        If Not pTermine Then
            MyThread.Abort()
        End If
        MyThread = New System.Threading.Thread(New System.Threading.ThreadStart(AddressOf MAJ_DonneesFinalesMT))
        pTermine = False
        MyThread.Start()
    End Sub

    ''' <summary>
    ''' Called on the UI thread through Invoke. It hides every result and the warning icon and
    ''' starts the sphere animation until the first result arrives.
    ''' </summary>
    Private Sub AfficherCalculEnCours()
        etq_DiametreFinal.Visible = False
        etq_HauteurFinale.Visible = False
        etq_RayonFinal.Visible = False
        pgb_MAJ.Visible = False
        Tim_Progress.Enabled = True
        img_Progress.Visible = True
        img_WarningRadius.Visible = False
    End Sub

    ''' <summary>
    ''' Stops the animation as well, because the diameter range is the first result posted in both
    ''' the SmartBeam and the standard path.
    ''' </summary>
    Private Sub AfficherDiametresMax(ByVal DiaMin As Double, ByVal DiaMax As Double, ByVal lEnviron As Boolean)
        Dim strTexte As String = RemplaceDollar(strValDia, GetString(DiaMin, Enu_TypeVariable.Dimension))
        strTexte = RemplaceDollar(strTexte, GetString(DiaMax, Enu_TypeVariable.Dimension))
        ' For approximate results, the strEnviron suffix is added after both values are filled in.
        If lEnviron Then
            strTexte &= strEnviron
        End If
        etq_DiametreFinal.Text = strTexte
        etq_DiametreFinal.Visible = True
        Tim_Progress.Enabled = False
        img_Progress.Visible = False
    End Sub

    Private Sub AfficherHauteursMax(ByVal hMin As Double, ByVal hMax As Double, ByVal lEnviron As Boolean)
        Dim strTexte As String = RemplaceDollar(strValHauteur, GetString(hMin, Enu_TypeVariable.Dimension))
        strTexte = RemplaceDollar(strTexte, GetString(hMax, Enu_TypeVariable.Dimension))
        If lEnviron Then
            strTexte &= strEnviron
        End If
        etq_HauteurFinale.Text = strTexte
        etq_HauteurFinale.Visible = True
    End Sub

    ''' <summary>
    ''' When the minimum radius exceeds the beam's radius by more than 0.0001, the label turns
    ''' ColorANoter, states the beam's own radius, and hides the diameter and height labels, whose
    ''' values were not computed in that case. Example: 50.0002 against 50 passes, but 50.001 fails.
    ''' The warning icon is shown in both cases.
    ''' </summary>
    Private Sub AfficherRayonCourbureMin(ByVal RCourbureMin As Double)
        Dim strTexte As String = RemplaceDollar(strValRayon, GetStringInUnit(RCourbureMin, Enu_TypeVariable.Longueur, 4, 3, True))
        If RCourbureMin > RCourbure + 0.0001 Then
            etq_RayonFinal.ForeColor = ColorANoter
            strTexte = strTexte & " " & RemplaceDollar(strNoCompatible, GetStringInUnit(RCourbure, Enu_TypeVariable.Longueur, 4, 3, True))
            etq_HauteurFinale.Visible = False
            etq_DiametreFinal.Visible = False
        Else
            etq_RayonFinal.ForeColor = ColorFinal
            etq_HauteurFinale.Visible = True
            etq_DiametreFinal.Visible = True
        End If
        etq_RayonFinal.Text = strTexte
        etq_RayonFinal.Visible = True
        img_WarningRadius.Visible = True
    End Sub

    ''' <summary>
    ''' Runs on the worker thread and touches controls only through Me.Invoke. If any Invoke throws,
    ''' the method exits without setting pTermine, so the next MAJ_DonneesFinales call aborts this
    ''' thread.
    ''' </summary>
    Private Sub MAJ_DonneesFinalesMT()
        Dim DiaMax As Double, DiaMin As Double, hMax As Double, hMin As Double
        Try
            Me.Invoke(New MontrerEnCours(AddressOf AfficherCalculEnCours))
        Catch ex As Exception
            Exit Sub
        End Try
        Dim lEnviron As Boolean
        Dim KInf, KSup, Epsilon, FyInf, FySup As Double
        Dim lCalcul As Boolean
        Dim Longueur As Double
        Dim lIdentiques As Boolean
        ' SmartBeam only gives a diameter range, from DIAMETREMINI up to the top section's
        ' SmartBeam maximum. It is never marked approximate, and no height or radius is posted.
        If lSmartBeam Then
            DiaMin = DIAMETREMINI
            DiaMax = MySectionSup.DiametreMaxiSmartBeam()
            Try
                Me.Invoke(New DisplayDiameterMax(AddressOf AfficherDiametresMax), New Object() {DiaMin, DiaMax, False})
            Catch ex As Exception
                Exit Sub
            End Try
        Else
            lEnviron = False
            ' Beam types 2 and 3 mark their ranges as approximate.
            If tabPoutres(iPoutreEnCours).Type = 3 Or tabPoutres(iPoutreEnCours).Type = 2 Then
                lEnviron = True
            End If
            ' Types outside 1 to 5 skip the calculation, so the ranges shown keep the locals'
            ' default of zero.
            Select Case tabPoutres(iPoutreEnCours).Type
                Case 1, 2, 3, 4, 5
                    lCalcul = True
                    ' A curved beam's length is its radius times its angle, for example 20 × 0.5 =
                    ' 10. A straight beam uses its horizontal span.
                    If lCourbe Then
                        Longueur = tabPoutres(iPoutreEnCours).RayCourbe * tabPoutres(iPoutreEnCours).AnglePoutreCourbe
                    Else
                        Longueur = tabPoutres(iPoutreEnCours).PorteeH
                    End If
                    FySup = MySectionSup.LimiteFy(True)
                    FyInf = MySectionInf.LimiteFy(True)
                    ' Epsilon comes from the higher yield strength of the two chords. Example: Fy
                    ' 355 gives √(235/355) ≈ 0.814.
                    Epsilon = Math.Sqrt(235.0 / Math.Max(FySup, FyInf))
                    KSup = MySectionSup.ParametreDecoupeK
                    KInf = MySectionInf.ParametreDecoupeK
                    lIdentiques = SontProfilsIndentiques(MySectionSup, MySectionInf, False)
                    ' For curved beams the minimum radius is computed first. If the beam's radius
                    ' is smaller than it, the diameter and height envelopes are skipped and their
                    ' outputs stay at zero.
                    If lCourbe Then
                        ' RayonMin, the last argument, receives the result. It is a field so that
                        ' the Invoke below can post it.
                        EnveloppeRayonCourbure(Longueur, MySectionSup, Epsilon, KSup, FyInf, False, 0.0, False, 0.0, Enu_DefinitionEspacement.Alpha, False, 0.0, 1.0, RayonMin)
                        If RayonMin > RCourbure + 0.0001 Then
                            lCalcul = False
                        End If
                    End If
                    If lCalcul Then
                        ' The last two arguments of each envelope call receive the maximum and
                        ' minimum. Both use the same length, chords, epsilon and K factors, so
                        ' they describe one configuration.
                        EnveloppeDiametre(Longueur, lIdentiques, MySectionSup, MySectionInf, False, 0.0, False, 0.0, Enu_DefinitionEspacement.Spacing, Epsilon, KSup, KInf, lCourbe, RCourbure, FyInf, 1.0, DiaMax, DiaMin)
                        EnveloppeHauteur(Longueur, lIdentiques, MySectionSup, MySectionInf, False, 0.0, False, 0.0, Enu_DefinitionEspacement.Spacing, Epsilon, KSup, KInf, lCourbe, RCourbure, FyInf, 1.0, hMax, hMin)
                    End If
            End Select
            ' The order matters: the diameter display stops the animation, and the radius display
            ' runs last because it may hide the diameter and height labels that the two earlier
            ' calls make visible.
            Try
                Me.Invoke(New DisplayDiameterMax(AddressOf AfficherDiametresMax), New Object() {DiaMin, DiaMax, lEnviron})
                Me.Invoke(New DisplayHauteursMax(AddressOf AfficherHauteursMax), New Object() {hMin, hMax, lEnviron})
                If lCourbe Then
                    Me.Invoke(New DisplayRCourbureMin(AddressOf AfficherRayonCourbureMin), New Object() {RayonMin})
                End If
            Catch ex As Exception
                Exit Sub
            End Try
        End If
        ' Reached only when every UI update succeeded, which tells MAJ_DonneesFinales that this
        ' worker need not be aborted.
        pTermine = True
    End Sub

    ''' <summary>
    ''' Does the same calculation synchronously and writes the labels directly, so it must run on
    ''' the UI thread. It reports progress on pgb_MAJ instead of the sphere animation.
    ''' </summary>
    Private Sub MAJ_DonneesFinalesMTOld()
        Dim DiaMax As Double, DiaMin As Double, hMax As Double, hMin As Double
        If lSmartBeam Then
            DiaMin = DIAMETREMINI
            DiaMax = MySectionSup.DiametreMaxiSmartBeam()
            Dim strDia As String = RemplaceDollar(strValDia, GetString(DiaMin, Enu_TypeVariable.Dimension))
            strDia = RemplaceDollar(strDia, GetString(DiaMax, Enu_TypeVariable.Dimension))
            etq_DiametreFinal.Text = strDia
        Else
            Dim strTexte As String
            Dim lEnviron As Boolean = False
            If tabPoutres(iPoutreEnCours).Type = 3 Or tabPoutres(iPoutreEnCours).Type = 2 Then
                lEnviron = True
            End If
            Select Case tabPoutres(iPoutreEnCours).Type
                Case 1, 2, 3, 4, 5
                    Dim KInf, KSup, Epsilon, FyInf, FySup As Double
                    Dim lCalcul As Boolean = True
                    Dim Longueur As Double
                    If lCourbe Then
                        Longueur = tabPoutres(iPoutreEnCours).RayCourbe * tabPoutres(iPoutreEnCours).AnglePoutreCourbe
                    Else
                        Longueur = tabPoutres(iPoutreEnCours).PorteeH
                    End If
                    FySup = MySectionSup.LimiteFy(True)
                    FyInf = MySectionInf.LimiteFy(True)
                    Epsilon = Math.Sqrt(235.0 / Math.Max(FySup, FyInf))
                    KSup = MySectionSup.ParametreDecoupeK
                    KInf = MySectionInf.ParametreDecoupeK
                    Dim lIdentiques As Boolean = SontProfilsIndentiques(MySectionSup, MySectionInf, False)
                    If lCourbe Then
                        ' The bar goes from 0 to 3: it is set to 1 after the radius, 2 after the
                        ' diameters and 3 after the heights. When the radius is incompatible it
                        ' stays at 1 until it is hidden.
                        pgb_MAJ.Maximum = 3
                        pgb_MAJ.Value = 0
                        pgb_MAJ.Visible = True
                        EnveloppeRayonCourbure(Longueur, MySectionSup, Epsilon, KSup, FyInf, False, 0.0, False, 0.0, Enu_DefinitionEspacement.Alpha, False, 0.0, 1.0, RayonMin)
                        If RayonMin > RCourbure + 0.0001 Then
                            lCalcul = False
                        End If
                        pgb_MAJ.Value = 1
                    End If
                    If lCalcul Then
                        EnveloppeDiametre(Longueur, lIdentiques, MySectionSup, MySectionInf, False, 0.0, False, 0.0, Enu_DefinitionEspacement.Spacing, Epsilon, KSup, KInf, lCourbe, RCourbure, FyInf, 1.0, DiaMax, DiaMin)
                        pgb_MAJ.Value = 2
                        EnveloppeHauteur(Longueur, lIdentiques, MySectionSup, MySectionInf, False, 0.0, False, 0.0, Enu_DefinitionEspacement.Spacing, Epsilon, KSup, KInf, lCourbe, RCourbure, FyInf, 1.0, hMax, hMin)
                        pgb_MAJ.Value = 3
                    End If
            End Select
            strTexte = RemplaceDollar(strValDia, GetString(DiaMin, Enu_TypeVariable.Dimension))
            strTexte = RemplaceDollar(strTexte, GetString(DiaMax, Enu_TypeVariable.Dimension))
            If lEnviron Then
                strTexte &= strEnviron
            End If
            etq_DiametreFinal.Text = strTexte
            strTexte = RemplaceDollar(strValHauteur, GetString(hMin, Enu_TypeVariable.Dimension))
            strTexte = RemplaceDollar(strTexte, GetString(hMax, Enu_TypeVariable.Dimension))
            If lEnviron Then
                strTexte &= strEnviron
            End If
            etq_HauteurFinale.Text = strTexte
            ' The radius rule matches AfficherRayonCourbureMin. Here the radius label is updated
            ' only for curved beams.
            If lCourbe Then
                strTexte = RemplaceDollar(strValRayon, GetStringInUnit(RayonMin, Enu_TypeVariable.Longueur, 4, 3, True))
                If RayonMin > RCourbure + 0.0001 Then
                    etq_RayonFinal.ForeColor = ColorANoter
                    strTexte = strTexte & " " & RemplaceDollar(strNoCompatible, GetStringInUnit(RCourbure, Enu_TypeVariable.Longueur, 4, 3, True))
                    etq_HauteurFinale.Visible = False
                    etq_DiametreFinal.Visible = False
                Else
                    etq_RayonFinal.ForeColor = ColorFinal
                    etq_HauteurFinale.Visible = True
                    etq_DiametreFinal.Visible = True
                End If
                etq_RayonFinal.Text = strTexte
            End If
        End If
        pgb_MAJ.Visible = False
    End Sub

    ''' <summary>
    ''' Cycles the highlighted sphere through 0 to 4 and wraps at 5. Invalidate makes img_Progress
    ''' repaint with the new index.
    ''' </summary>
    Private Sub Tim_Progress_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tim_Progress.Tick
        iSphere += 1
        If iSphere = 5 Then
            iSphere = 0
        End If
        img_Progress.Invalidate()
    End Sub

    ''' <summary>
    ''' Passes the control's current size so the dots scale with it.
    ''' </summary>
    Private Sub img_Progress_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles img_Progress.Paint
        Dim sH As Single
        Dim sW As Single = img_Progress.Width
        sH = img_Progress.Height
        DrawProgress(e.Graphics, sW, sH)
    End Sub

    ''' <summary>
    ''' Draws five dots centred horizontally, spaced by the smaller side of the control, each with a
    ''' radius of one fifteenth of it. The dot at iSphere is drawn orange and 10% larger. Example: a
    ''' 100×20 control gives centres 10, 30, 50, 70, 90 at y 10 and a radius of about 1.33.
    ''' </summary>
    Private Sub DrawProgress(ByVal MyGr As Graphics, ByVal sWI As Single, ByVal sHI As Single)
        Dim TabCouleurs() As Color
        Dim Taille, Ecart As Single
        Dim i As Integer
        Dim TabCoef(4) As Single
        Dim MyBrush As Brush
        Dim Rayon As Single
        Dim TabX(4) As Single
        ReDim TabCouleurs(4)
        Dim Yc As Single = sHI / 2
        Taille = Math.Min(sHI, sWI)
        Rayon = Taille / 15
        Ecart = Taille
        For i = 0 To 4
            TabX(i) = CSng(sWI / 2 + (i - 2.0) * Ecart)
            TabCouleurs(i) = PurpleAM
            TabCoef(i) = 1
        Next
        TabCouleurs(iSphere) = OrangeAM
        TabCoef(iSphere) = 1.1F
        For i = 0 To 4
            MyBrush = New SolidBrush(TabCouleurs(i))
            MyGr.FillEllipse(MyBrush, TabX(i) - TabCoef(i) * Rayon, Yc - TabCoef(i) * Rayon, 2 * TabCoef(i) * Rayon, 2 * TabCoef(i) * Rayon)
            MyBrush.Dispose()
        Next
    End Sub

    ''' <summary>
    ''' Shows the warning panel next to the hovered icon. It estimates how many lines the text will
    ''' wrap to, sizes the panel from that, then moves the panel so that it stays inside the form.
    ''' </summary>
    Private Sub GestionAfficheWarning(ByVal sender As Object, ByVal e As System.EventArgs) Handles img_WarningRadius.MouseEnter
        Dim PosX, PosY, LargeurSep, LargeurLigne, LargeurMax, LargeurEspace, LargeurMot As Single
        Dim MyGr As Graphics
        Dim strTexte As String
        Dim NbLignes As Integer
        ' Name is read late-bound from sender. Only img_WarningRadius is wired here; any other
        ' name would leave the text unchanged and the reference point at zero.
        Dim strNom As String = sender.Name
        MyGr = etq_WarningMain.CreateGraphics()
        NbLignes = 0
        Dim TabMots() As String
        Dim HauteurTexte, XRef, YRef As Single
        Dim iMot As Integer
        Select Case strNom
            Case img_WarningRadius.Name
                etq_WarningMain.Text = strWarningRadius
                ' The icon sits inside grp_DonneesFinales, so the group's offset is added to give
                ' form coordinates of the icon's right edge and top.
                XRef = img_WarningRadius.Left + img_WarningRadius.Width + grp_DonneesFinales.Left
                YRef = img_WarningRadius.Top + grp_DonneesFinales.Top
        End Select
        strTexte = etq_WarningMain.Text
        TabMots = Split(strTexte, " ")
        LargeurMax = etq_WarningMain.Width
        LargeurLigne = 0
        LargeurEspace = MyGr.MeasureString(" ", etq_WarningMain.Font).Width
        NbLignes = 1
        ' Greedy wrapping: a word joins the current line if it fits with a space, otherwise it
        ' starts a new line. A word wider than the label takes a line of its own. Example: widths
        ' 60, 50, 70, a space of 5 and a maximum of 120 give 115, then 70 on a new line, so 2
        ' lines.
        For iMot = 0 To TabMots.GetUpperBound(0)
            LargeurMot = MyGr.MeasureString(TabMots(iMot), etq_WarningMain.Font).Width
            If LargeurLigne > 0 Then
                LargeurSep = LargeurEspace
            Else
                LargeurSep = 0
            End If
            If LargeurLigne + LargeurSep + LargeurMot > LargeurMax Then
                NbLignes += 1
                LargeurLigne = LargeurMot
            Else
                LargeurLigne += LargeurSep + LargeurMot
            End If
        Next
        MyGr.Dispose()
        ' Allows 13 pixels per line plus 7, so 2 lines give 33.
        HauteurTexte = 13 * NbLignes + 7
        ' The title's top offset is reused as the bottom margin below the main text.
        pan_Warning.Height = CInt(etq_WarningMain.Top + HauteurTexte + etq_WarningTitre.Top)
        etq_WarningMain.Height = CInt(HauteurTexte)
        PosX = XRef
        ' By default the panel sits right of the icon with its bottom level with the icon's
        ' bottom, so it grows upward.
        PosY = YRef + img_WarningRadius.Height - pan_Warning.Height
        ' If the panel would pass the form's bottom, it is pinned to the bottom and moved left of
        ' the icon when it also overflows on the right. With only a right overflow, it moves left
        ' to end at the icon's right edge and down one icon height when that still fits; otherwise
        ' it is placed left of the icon.
        If PosY + pan_Warning.Height > Me.ClientSize.Height Then
            PosY = Me.ClientSize.Height - pan_Warning.Height
            If PosX + pan_Warning.Width > Me.Width Then
                PosX = XRef - img_WarningRadius.Width - pan_Warning.Width
            End If
        ElseIf PosX + pan_Warning.Width > Me.Width Then
            If PosY + pan_Warning.Height + img_WarningRadius.Height <= Me.ClientSize.Height Then
                PosX = XRef - pan_Warning.Width
                PosY += img_WarningRadius.Height
            Else
                PosX = XRef - img_WarningRadius.Width - pan_Warning.Width
            End If
        End If
        pan_Warning.Left = CInt(PosX)
        pan_Warning.Top = CInt(PosY)
        pan_Warning.Visible = True
    End Sub

    ''' <summary>
    ''' The panel is visible only while the pointer is over the icon.
    ''' </summary>
    Private Sub GestionCacheWarning(ByVal sender As Object, ByVal e As System.EventArgs) Handles img_WarningRadius.MouseLeave
        pan_Warning.Visible = False
    End Sub

End Class
