Option Explicit On

''' <summary>
''' Edits the current beam, tabPoutres(iPoutreEnCours). Load calls GestionLangue and then
''' InitialisationFenetre. After that, the TextChanged handlers keep span, radius, rise and ratio
''' consistent while the user types. Valider and Precedent both run ValideSaisie, then
''' TransfertSaisie, then AdaptePoutre and the self-weight update when needed. The next window is
''' handed back to the caller through iComWnd.
''' </summary>
Public Class Frm_Implantation

    ''' <summary>
    ''' Button captions read once in GestionLangue; strNext or strOK is put on cmd_Valider depending
    ''' on whether the form runs as a wizard step.
    ''' </summary>
    Private strOK, strNext, strCancel, strPrev As String
    ''' <summary>
    ''' True when the form was opened with iComWnd other than Nulle; it decides whether Precedent is
    ''' shown and what Valider writes to iComWnd.
    ''' </summary>
    Private lWizard As Boolean

    'Largeur minimale du panneau
    Const LMIN As Double = 0.0
    ''' <summary>
    ''' Upper bound for L1, L2, Lmax1 and Lmax2 in internal units; the same value is also the
    ''' span-to-rise ratio limit used by MAJ_RatioCourbure, MAJ_Fleche and the rise check in
    ''' ValideSaisie.
    ''' </summary>
    Const LMAX As Double = 100.0

    ''' <summary>
    ''' Filled by the last argument of each GestionErreurTextBox call in ValideSaisie, then compared
    ''' in the Lmax coherence rules.
    ''' </summary>
    Private L1Loc, L2Loc, Lmax1Loc, Lmax2Loc As Double

    ''' <summary>
    ''' Strings of the #FRMIMPLANTATION section keyed by name; filled in GestionLangue and read
    ''' again by MAJ_Type and ValideSaisie.
    ''' </summary>
    Private Bloc As New Dictionary(Of String, String)
    ''' <summary>
    ''' While True, txt_Portee_TextChanged and Courbure_TextChanged return at once, so text written
    ''' by code (initial fill, MAJ_Fleche, MAJ_Rayon) never re-enters the curvature calculation.
    ''' </summary>
    Private lBuild As Boolean

    ''' <summary>
    ''' Set for a symmetric curved profile; only then are radius, rise and ratio shown, derived and
    ''' validated.
    ''' </summary>
    Private lCourbe As Boolean
    ''' <summary>
    ''' Records which curvature box the user is typing in; the other one is computed from it and the
    ''' span.
    ''' </summary>
    Private Enum Enu_DefCourbure
        Rayon
        Fleche
    End Enum
    Private DefCourbe As Enu_DefCourbure = Enu_DefCourbure.Rayon
    ''' <summary>
    ''' ColorSaisie is the normal back colour of an input box, ColorSuivi the colour of the box
    ''' whose value is derived.
    ''' </summary>
    Private ColorSaisie, ColorSuivi As System.Drawing.Color
    ''' <summary>
    ''' Working radius, rise and span in internal units, kept in step by the handlers;
    ''' TransfertSaisie stores RCourbure as it stands here rather than re-reading txt_Rayon.
    ''' </summary>
    Private RCourbure As Double
    Private Fleche As Double
    Private Longueur As Double
    ''' <summary>
    ''' Last span/rise ratio computed; it is left unchanged when the rise is not positive.
    ''' </summary>
    Private Ratio As Double
    Private Const LIMITERATIO As Integer = 100
    Private RAYONMINI As Double = PORTEEMINI
    ''' <summary>
    ''' Beam angle for a curved beam, span otherwise, taken before any edit so AdaptePoutre can
    ''' rescale openings and beam from the old geometry.
    ''' </summary>
    Private OldDimension As Double
    Private strRadiusLimits As String

    ''' <summary>
    ''' Composite-beam flag: it shows the Lmax group, and it makes span, position or width changes
    ''' request a self-weight update.
    ''' </summary>
    Private lPoutreMixte As Boolean

    ''' <summary>
    ''' GestionLangue must run first because it reads the caller's iComWnd, which
    ''' InitialisationFenetre then overwrites with Annuler.
    ''' </summary>
    Private Sub Frm_Implantation_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        GestionLangue()
        InitialisationFenetre()
    End Sub

    Public Sub GestionLangue()

        Dim MyCollec As New cls_LinesOfFile(FileACB.Langue, "#FRMIMPLANTATION")
        MyCollec.CreationBloc(Bloc)
        ' Bloc.Item throws on a missing key; the captions after it in this block then keep their
        ' designer text and the problem is reported through GestionErreursACB.
        Try
            Me.Text = Bloc.Item("TITLE")
            cmd_Valider.Text = Bloc.Item("OK")
            cmd_Annuler.Text = Bloc.Item("CANCEL")
            cmd_Precedent.Text = "< " & Bloc.Item("PREVIOUS")
            grp_Portee.Text = Bloc.Item("GRPSPAN")
            ' Simply supported beams and cantilevers get different span captions; any other
            ' support type keeps the designer text.
            Select Case tabPoutres(iPoutreEnCours).Support
                Case Cls_Beam.Enu_Supports.BiAppuyee
                    etq_Portee.Text = Bloc.Item("SPANB")
                Case Cls_Beam.Enu_Supports.Console
                    etq_Portee.Text = Bloc.Item("SPANC")
            End Select
            etq_Courbure.Text = Bloc.Item("CURVATURE")
            etq_Rayon.Text = Bloc.Item("RADIUS")
            etq_Fleche.Text = Bloc.Item("DEFLECTION")
            grp_RiveInter.Text = Bloc.Item("GRPEDGEINTER")
            opt_Rive.Text = Bloc.Item("EDGEBEAM")
            opt_Intermediaire.Text = Bloc.Item("INTERBEAM")
            grp_LDispo.Text = Bloc.Item("GRPDISPO")
            etq_DispoGauche.Text = Bloc.Item("DISPOGAUCHE")
            etq_DispoDroite.Text = Bloc.Item("DISPODROITE")
            grp_LMax.Text = Bloc.Item("GRPLMAX")
            chk_Tremie.Text = Bloc.Item("TREMIE")
            etq_MaxGauche.Text = Bloc.Item("MAXGAUCHE")
            etq_MaxDroite.Text = Bloc.Item("MAXDROITE")
            etq_LargeursDisponibles.Text = Bloc.Item("ETQAVAILW")
            etq_LargeursMax.Text = Bloc.Item("ETQMAXW")

            strOK = Bloc.Item("OK")
            strNext = Bloc.Item("NEXT") & " >"
            strPrev = "< " & Bloc.Item("PREVIOUS")
            strCancel = Bloc.Item("CANCEL")

            strRadiusLimits = Bloc("RADIUSLIMITS")
            ' Left empty until MAJ_RatioCourbure finds a radius smaller than the span.
            etq_RadiusLimits.Text = ""

        Catch ex As Exception
            GestionErreursACB(Name, "GestionLangue", "Probleme dans la lecture des champs langue")
        End Try

        ' iComWnd still holds the caller's value here: Nulle means standalone use, anything else a
        ' wizard step.
        If iComWnd = Enu_Fenetre.Nulle Then
            cmd_Valider.Text = strOK
        Else
            cmd_Valider.Text = strNext
        End If

    End Sub

    Public Sub InitialisationFenetre()

        Dim YMaxPicture As Single
        ' Keeps the span and curvature TextChanged handlers silent while the boxes are filled
        ' below; reset to False at the end.
        lBuild = True
        Me.Icon = Frm_LorlaZo.Icon
        Me.HelpProvider1.HelpNamespace = FileACB.Help

        lWizard = iComWnd <> Enu_Fenetre.Nulle
        ' Default outcome is Annuler, so closing by Cancel or the window frame reports a cancel;
        ' only Valider and Precedent replace it.
        iComWnd = Enu_Fenetre.Annuler
        lCourbe = tabPoutres(iPoutreEnCours).Type = Cls_Beam.Enu_TypeBeam.PoutreCourbe

        If lCourbe Then
            OldDimension = tabPoutres(iPoutreEnCours).AnglePoutreCourbe
        Else
            OldDimension = tabPoutres(iPoutreEnCours).PorteeH
        End If

        'On récupère les couleurs pour la saisie
        ColorSaisie = Me.txt_Rayon.BackColor
        ColorSuivi = ColorFixe.Couleur

        'Visible or not
        etq_Courbure.Visible = lCourbe
        etq_Fleche.Visible = lCourbe
        etq_Rayon.Visible = lCourbe
        etq_UnitFleche.Visible = lCourbe
        etq_UnitRayon.Visible = lCourbe
        txt_Fleche.Visible = lCourbe
        txt_Rayon.Visible = lCourbe
        etq_Ratio.Visible = lCourbe
        etq_RadiusLimits.Visible = lCourbe

        'Gestion des unites
        etq_UnitPortee.Text = tabUnitLongueur(indUnitLongueur)
        etq_UnitDispoDroite.Text = tabUnitLongueur(indUnitLongueur)
        etq_UnitDispoGauche.Text = tabUnitLongueur(indUnitLongueur)
        etq_UnitMaxDroite.Text = tabUnitLongueur(indUnitLongueur)
        etq_UnitMaxGauche.Text = tabUnitLongueur(indUnitLongueur)
        etq_UnitRayon.Text = tabUnitLongueur(indUnitLongueur)
        ' The rise uses the indUnitDimensions unit while the other lengths use indUnitLongueur,
        ' matching the factors used in Courbure_TextChanged.
        etq_UnitFleche.Text = tabUnitLongueur(indUnitDimensions)

        grp_Image1.Text = ""
        grp_Image2.Text = ""

        'Gestion de la fenetre
        cmd_Precedent.Visible = lWizard
        If lWizard Then
            cmd_Valider.Text = strNext
        Else
            cmd_Valider.Text = strOK
        End If

        lPoutreMixte = tabPoutres(iPoutreEnCours).EstPoutreMixte

        'Redimensionnement de la boîte de dialogue
        If lPoutreMixte Then
            ' The span group shrinks from its designer height of 132 to 76, and the groups below
            ' it and the form move up by the 56 pixels saved.
            grp_Portee.Height = 76
            grp_RiveInter.Top -= 132 - grp_Portee.Height
            grp_LDispo.Top -= 132 - grp_Portee.Height
            grp_Image1.Top -= 132 - grp_Portee.Height
            Me.Height -= 132 - grp_Portee.Height
        Else
            ' The span group keeps 132 only when the curvature rows are visible, so the shift
            ' below is 0 for a curved beam and 56 for a straight one.
            If lCourbe Then
                grp_Portee.Height = 132
            Else
                grp_Portee.Height = 76
            End If

            ' Original bottom edge of the buttons, kept so the form can later shrink by exactly
            ' the distance the buttons move up.
            YMaxPicture = cmd_Annuler.Top + cmd_Annuler.Height
            grp_Image2.Visible = False
            grp_LMax.Visible = False

            grp_RiveInter.Top -= 132 - grp_Portee.Height
            grp_LDispo.Top -= 132 - grp_Portee.Height
            grp_Image1.Top -= 132 - grp_Portee.Height

            ' Anchoring to Top stops the buttons following the bottom edge when Me.Height is
            ' reduced below.
            cmd_Annuler.Anchor = AnchorStyles.Top
            cmd_Precedent.Anchor = AnchorStyles.Top
            cmd_Valider.Anchor = AnchorStyles.Top
            ' The buttons keep the gap they had under the hidden Lmax group: for a straight beam
            ' grp_LDispo ends at 172 + 144 = 316, the gap is 558 - (378 + 174) = 6, so Top becomes
            ' 322.
            cmd_Annuler.Top = grp_LDispo.Top + grp_LDispo.Height + (cmd_Annuler.Top - grp_LMax.Top - grp_LMax.Height)
            cmd_Precedent.Top = cmd_Annuler.Top
            cmd_Valider.Top = cmd_Annuler.Top

            ' Continuing the example, YMaxPicture is 558 + 24 = 582 and the new button bottom is
            ' 322 + 24 = 346, so the form loses 236 pixels.
            Me.Height = CInt(Me.Height - (YMaxPicture - (cmd_Annuler.Top + cmd_Annuler.Height)))

        End If

        ' Re-centres vertically on the working area, since the height may have changed.
        Top = CInt((My.Computer.Screen.WorkingArea.Height - Me.Height) / 2)

        If tabPoutres(iPoutreEnCours).lEdgeBeam Then
            opt_Rive.Checked = True
        Else
            opt_Intermediaire.Checked = True
        End If
        ' Stored values are in internal units; GetStringInUnit formats them in the display unit.
        txt_Portee.Text = GetStringInUnit(tabPoutres(iPoutreEnCours).PorteeH, enu_TypeVariable.Longueur, 4, 3, False)
        txt_DispoGauche.Text = GetStringInUnit(tabPoutres(iPoutreEnCours).sLDispo(0), enu_TypeVariable.Longueur, 4, 3, False)
        txt_DispoDroite.Text = GetStringInUnit(tabPoutres(iPoutreEnCours).sLDispo(1), enu_TypeVariable.Longueur, 4, 3, False)
        If lPoutreMixte Then
            chk_Tremie.Checked = tabPoutres(iPoutreEnCours).Dalle.lTremie
            txt_MaxGauche.Text = GetStringInUnit(tabPoutres(iPoutreEnCours).Dalle.sLMax(0), enu_TypeVariable.Longueur, 4, 3, False)
            txt_MaxDroite.Text = GetStringInUnit(tabPoutres(iPoutreEnCours).Dalle.sLMax(1), enu_TypeVariable.Longueur, 4, 3, False)
            ' Enables or greys the Lmax controls to match the stored opening flag.
            MAJ_Tremie()
        End If

        ' Replaces the generic side captions set in GestionLangue with those for the stored
        ' position.
        MAJ_Type()

        ' Longueur must hold the stored span before any curvature formula below or in the handlers
        ' uses it.
        Longueur = tabPoutres(iPoutreEnCours).PorteeH

        If lCourbe Then
            MAJ_DefinitionCourbure()

            RCourbure = tabPoutres(iPoutreEnCours).RayCourbe
            ' Rise from radius and span, R(1 - cos(asin(L/2R))): with R = 10000 and L = 6000,
            ' asin(0.3) gives a cosine of 0.954 and a rise of about 461. If L exceeds 2R the
            ' argument exceeds 1 and Math.Asin returns NaN.
            Fleche = RCourbure * (1 - Math.Cos(Math.Asin(Longueur / 2 / RCourbure)))

            txt_Rayon.Text = GetStringInUnit(RCourbure, enu_TypeVariable.Longueur, 4, 3, False)
            txt_Fleche.Text = GetStringInUnit(Fleche, enu_TypeVariable.Dimension, 4, 3, False)
            MAJ_RatioCourbure()
        End If

        PreparationErrorProviders()

        lBuild = False

    End Sub
    ''' <summary>
    ''' Error icons sit right of each width box with 2 px padding and never blink; radius and rise
    ''' are prepared through PrepareErreurTextBox.
    ''' </summary>
    Public Sub PreparationErrorProviders()

        Err_DispoGauche.SetIconAlignment(txt_DispoGauche, ErrorIconAlignment.MiddleRight)
        Err_DispoGauche.SetIconPadding(txt_DispoGauche, 2)
        Err_DispoGauche.BlinkStyle = ErrorBlinkStyle.NeverBlink

        Err_DispoDroite.SetIconAlignment(txt_DispoDroite, ErrorIconAlignment.MiddleRight)
        Err_DispoDroite.SetIconPadding(txt_DispoDroite, 2)
        Err_DispoDroite.BlinkStyle = ErrorBlinkStyle.NeverBlink

        Err_MaxGauche.SetIconAlignment(txt_MaxGauche, ErrorIconAlignment.MiddleRight)
        Err_MaxGauche.SetIconPadding(txt_MaxGauche, 2)
        Err_MaxGauche.BlinkStyle = ErrorBlinkStyle.NeverBlink

        Err_MaxDroite.SetIconAlignment(txt_MaxDroite, ErrorIconAlignment.MiddleRight)
        Err_MaxDroite.SetIconPadding(txt_MaxDroite, 2)
        Err_MaxDroite.BlinkStyle = ErrorBlinkStyle.NeverBlink

        PrepareErreurTextBox(Err_Rayon, txt_Rayon, False)
        PrepareErreurTextBox(Err_Fleche, txt_Fleche, False)


    End Sub

    ''' <summary>
    ''' The box being entered keeps the normal colour and its tab stop; the derived box gets
    ''' ColorSuivi and leaves the tab order.
    ''' </summary>
    Public Sub MAJ_DefinitionCourbure()
        Select Case DefCourbe
            Case Enu_DefCourbure.Fleche
                txt_Fleche.BackColor = ColorSaisie
                txt_Rayon.BackColor = ColorSuivi
            Case Enu_DefCourbure.Rayon
                txt_Fleche.BackColor = ColorSuivi
                txt_Rayon.BackColor = ColorSaisie
        End Select
        txt_Fleche.TabStop = (DefCourbe = Enu_DefCourbure.Fleche)
        txt_Rayon.TabStop = (DefCourbe = Enu_DefCourbure.Rayon)


    End Sub
    Public Sub MAJ_RatioCourbure()

        ' With L = 6000 and f = 461, Ratio is about 13.0 and the label reads "L / 13" after CInt
        ' rounding.
        If Fleche > 0 Then
            Ratio = Longueur / Fleche
            etq_Ratio.Text = "L / " & CStr(CInt(Ratio))
            etq_RadiusLimits.Text = ""
        Else
            etq_Ratio.Text = ""
            If DefCourbe = Enu_DefCourbure.Rayon Then
                If RCourbure < Longueur Then
                    etq_RadiusLimits.Text = strRadiusLimits
                End If
                etq_RadiusLimits.ForeColor = ColorError.Couleur
            Else
                etq_RadiusLimits.Text = ""
            End If
        End If
        ' Ratios above LMAX (100) are shown in the error colour; when the rise was not positive
        ' this test uses the previous Ratio.
        If Ratio > LMAX Then
            etq_Ratio.ForeColor = ColorError.Couleur
        Else
            etq_Ratio.ForeColor = ColorOK.Couleur
        End If

    End Sub

    ''' <summary>
    ''' Nothing is written and the dialog stays open unless ValideSaisie passes.
    ''' </summary>
    Private Sub cmd_Valider_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Valider.Click
        Dim lNewGeometrie, lMAJPP As Boolean
        If ValideSaisie() Then
            TransfertSaisie(lNewGeometrie, lMAJPP)
            ' Openings and beam are adapted from the pre-edit OldDimension before the self-weight
            ' is recomputed.
            If lNewGeometrie Then
                AdaptePoutre(OldDimension)
            End If
            If lMAJPP Then
                tabPoutres(iPoutreEnCours).MAJ_PoidsPropre()
            End If
            ' As a wizard step the caller moves on to Section; standalone use returns Nulle.
            If lWizard Then
                iComWnd = Enu_Fenetre.Section
            Else
                iComWnd = Enu_Fenetre.Nulle
            End If
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Same validate-and-store path as Valider, so entries are kept when going back; the caller
    ''' then shows Identification.
    ''' </summary>
    Private Sub cmd_Precedent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Precedent.Click
        Dim lNewGeometrie, lMAJPP As Boolean
        If ValideSaisie() Then
            TransfertSaisie(lNewGeometrie, lMAJPP)
            If lNewGeometrie Then
                AdaptePoutre(OldDimension)
            End If
            If lMAJPP Then
                tabPoutres(iPoutreEnCours).MAJ_PoidsPropre()
            End If
            iComWnd = Enu_Fenetre.Identification
            Me.Close()
        End If

    End Sub
    ''' <summary>
    ''' Converts each box to internal units and writes it to the current beam. lNewGeometrie reports
    ''' a span or radius change, which needs AdaptePoutre. lMAJPP reports that the self-weight must
    ''' be recomputed. All comparisons are exact Double equality with the stored value.
    ''' </summary>
    Private Sub TransfertSaisie(ByRef lNewGeometrie As Boolean, ByRef lMAJPP As Boolean)
        Dim Dimension As Double
        Dim lChange, lEdgeBeam As Boolean
        lChange = False
        lNewGeometrie = False
        lMAJPP = False

        Dimension = TraiteReal(txt_Portee.Text) * kUnitLongueur(indUnitLongueur)
        If Dimension <> tabPoutres(iPoutreEnCours).PorteeH Then
            lNewGeometrie = True
            ' Only composite beams request a self-weight update for a span change.
            lMAJPP = lPoutreMixte
        End If
        tabPoutres(iPoutreEnCours).PorteeH = Dimension
        lChange = lNewGeometrie

        If lCourbe Then
            ' A radius change sets lNewGeometrie but, unlike the span, never lMAJPP.
            If RCourbure <> tabPoutres(iPoutreEnCours).RayCourbe Then
                lNewGeometrie = True
            End If
            tabPoutres(iPoutreEnCours).RayCourbe = RCourbure
            lChange = lChange Or lNewGeometrie
        End If

        lEdgeBeam = opt_Rive.Checked
        If lEdgeBeam <> tabPoutres(iPoutreEnCours).lEdgeBeam Then
            lChange = True
            lMAJPP = lPoutreMixte
        End If
        tabPoutres(iPoutreEnCours).lEdgeBeam = lEdgeBeam

        Dimension = TraiteReal(txt_DispoGauche.Text) * kUnitLongueur(indUnitLongueur)
        If Dimension <> tabPoutres(iPoutreEnCours).sLDispo(0) Then
            lChange = True
            lMAJPP = lPoutreMixte
        End If
        tabPoutres(iPoutreEnCours).sLDispo(0) = Dimension
        Dimension = TraiteReal(txt_DispoDroite.Text) * kUnitLongueur(indUnitLongueur)
        If Dimension <> tabPoutres(iPoutreEnCours).sLDispo(1) Then
            lChange = True
            lMAJPP = lPoutreMixte
        End If
        tabPoutres(iPoutreEnCours).sLDispo(1) = Dimension

        If lPoutreMixte Then

            ' lEdgeBeam is reused for the opening flag; any change in this composite-only block
            ' always requests a self-weight update.
            lEdgeBeam = chk_Tremie.Checked
            If lEdgeBeam <> tabPoutres(iPoutreEnCours).Dalle.lTremie Then
                lChange = True
                lMAJPP = True
            End If
            tabPoutres(iPoutreEnCours).Dalle.lTremie = lEdgeBeam
            Dimension = TraiteReal(txt_MaxGauche.Text) * kUnitLongueur(indUnitLongueur)
            If Dimension <> tabPoutres(iPoutreEnCours).Dalle.sLMax(0) Then
                lChange = True
                lMAJPP = True
            End If
            tabPoutres(iPoutreEnCours).Dalle.sLMax(0) = Dimension
            Dimension = TraiteReal(txt_MaxDroite.Text) * kUnitLongueur(indUnitLongueur)
            If Dimension <> tabPoutres(iPoutreEnCours).Dalle.sLMax(1) Then
                lChange = True
                lMAJPP = True
            End If
            tabPoutres(iPoutreEnCours).Dalle.sLMax(1) = Dimension

        End If

        ' Any difference marks the beam as not saved.
        If lChange Then
            tabPoutres(iPoutreEnCours).DonneesSauvees = False
        End If

    End Sub
    ''' <summary>
    ''' Returns True only when every check passes. lErreur stays True until a field fails, and each
    ''' failure appends a line to ListeErreurs, all shown in one warning. A coherence failure is
    ''' shown in a second warning and also forces False.
    ''' </summary>
    Private Function ValideSaisie() As Boolean
        Dim lOK, lL1OK, lL2OK, lLmax1OK, lLmax2OK, lcoherence As Boolean
        Dim lErreur As Boolean = True
        lcoherence = True
        Dim ListeErreurs As String = ""
        Dim tab As String = vbCr & "   - "
        Dim minimum As Double

        ' Simply supported beams use PORTEEMINI as minimum span, every other support type
        ' PORTEEMINICONSOLE.
        If tabPoutres(iPoutreEnCours).Support = Cls_Beam.Enu_Supports.BiAppuyee Then
            minimum = PORTEEMINI
        Else
            minimum = PORTEEMINICONSOLE
        End If
        GestionErreurTextBox(txt_Portee, Err_Portee, minimum, True, PORTEEMAXI, True, kUnitLongueur(indUnitLongueur), _
                             lOK, "L", BlocMessage("ERRVALEUR"), BlocMessage("ERRVALNUM"), BlocMessage("ERRVALHLIM"), _
                             tabUnitLongueur(indUnitLongueur), L1Loc)
        lErreur = lErreur And lOK
        If Not lOK Then
            ListeErreurs = ListeErreurs & tab & bloc("MSGPORTEE") & " L"
        End If

        If lCourbe Then
            Select Case DefCourbe
                ' The rise box itself is not range-checked; the rise is only tested against the
                ' ratio limit further down.
                Case Enu_DefCourbure.Fleche

                Case Enu_DefCourbure.Rayon
                    ' L1Loc was just filled by the span check above and is overwritten later by
                    ' the L1 check. The radius must reach the larger of RAYONMINI and 0.75 times
                    ' that value, e.g. 4500 for a 6000 span.
                    minimum = Math.Max(RAYONMINI, 1.5 * L1Loc / 2)
                    GestionErreurTextBox(txt_Rayon, Err_Rayon, minimum, True, 0.0, False, kUnitLongueur(indUnitLongueur), _
                                         lOK, "R", BlocMessage("ERRVALEUR"), _
                                         BlocMessage("ERRVALNUM"), BlocMessage("ERRVALHLIM"), _
                                         tabUnitLongueur(indUnitLongueur), RCourbure)
                    lErreur = lErreur And lOK
                    If Not lOK Then
                        ListeErreurs = ListeErreurs & tab & bloc("MSGRADIUS") & " R"
                    End If
            End Select
            ' Tested only while everything else is valid: the rise must be at least Longueur /
            ' LMAX, 60 for a 6000 span, and the message carries LIMITERATIO.
            If lErreur Then
                If Fleche < Longueur / LMAX Then
                    lErreur = False
                    ListeErreurs = ListeErreurs & tab & RemplaceDollar(bloc("MSGDEFLECTION"), CStr(LIMITERATIO))
                End If
            End If
        End If

        GestionErreurTextBox(txt_DispoGauche, Err_DispoGauche, 0.0, True, LMAX, True, _
                             kUnitLongueur(indUnitLongueur), lL1OK, "L1", _
                             BlocMessage("ERRVALEUR"), BlocMessage("ERRVALNUM"), BlocMessage("ERRVALHLIM"), _
                             tabUnitLongueur(indUnitLongueur), L1Loc)
        lErreur = lErreur And lL1OK
        If Not lL1OK Then
            ListeErreurs = ListeErreurs & tab & bloc("MSGDISPOGAUCHE") & " L1"
        End If

        GestionErreurTextBox(txt_DispoDroite, Err_DispoDroite, 0.0, True, LMAX, True, _
                             kUnitLongueur(indUnitLongueur), lL2OK, "L2", _
                             BlocMessage("ERRVALEUR"), BlocMessage("ERRVALNUM"), BlocMessage("ERRVALHLIM"), _
                             tabUnitLongueur(indUnitLongueur), L2Loc)
        lErreur = lErreur And lL2OK
        If Not lL2OK Then
            ListeErreurs = ListeErreurs & tab & bloc("MSGDISPODROITE") & " L2"
        End If

        ' Lmax boxes are checked only for a composite beam with the opening ticked;
        ' TransfertSaisie still stores whatever they contain for any composite beam.
        If lPoutreMixte And chk_Tremie.Checked Then

            GestionErreurTextBox(txt_MaxGauche, Err_MaxGauche, 0.0, True, LMAX, True, _
                                 kUnitLongueur(indUnitLongueur), lLmax1OK, "Lmax1", _
                                 BlocMessage("ERRVALEUR"), BlocMessage("ERRVALNUM"), BlocMessage("ERRVALHLIM"), _
                                 tabUnitLongueur(indUnitLongueur), Lmax1Loc)
            lErreur = lErreur And lLmax1OK
            If Not lLmax1OK Then
                ListeErreurs = ListeErreurs & tab & bloc("MSGMAXGAUCHE") & " Lmax1"
            End If

            GestionErreurTextBox(txt_MaxDroite, Err_MaxDroite, 0.0, True, LMAX, True, _
                                 kUnitLongueur(indUnitLongueur), lLmax2OK, "Lmax2", _
                                 BlocMessage("ERRVALEUR"), BlocMessage("ERRVALNUM"), BlocMessage("ERRVALHLIM"), _
                                 tabUnitLongueur(indUnitLongueur), Lmax2Loc)
            lErreur = lErreur And lLmax2OK
            If Not lLmax2OK Then
                ListeErreurs = ListeErreurs & tab & bloc("MSGMAXDROITE") & " Lmax2"
            End If

            ' lErreur is True only when no failure was recorded, so ListeErreurs is still empty
            ' and the plain assignments below lose nothing.
            If lErreur Then
                ' An edge beam may use Lmax1 up to L1, an intermediate beam only up to L1/2; Lmax2
                ' is always limited to L2/2, so L2 = 2000 allows 1000.
                If opt_Rive.Checked Then
                    If Lmax1Loc > L1Loc Then
                        lcoherence = False
                        ListeErreurs = tab & "Lmax1 <= L1"
                        Err_MaxGauche.SetError(txt_MaxGauche, bloc("INCOHERENT") & " L1")
                    End If
                Else
                    If Lmax1Loc * 2 > L1Loc Then
                        lcoherence = False
                        ListeErreurs = tab & "Lmax1 <= L1 / 2"
                        Err_MaxGauche.SetError(txt_MaxGauche, bloc("INCOHERENT") & " L1")
                    End If
                End If
                If Lmax2Loc * 2 > L2Loc Then
                    lcoherence = False
                    ListeErreurs = ListeErreurs & tab & "Lmax2 <= L2 / 2"
                    Err_MaxDroite.SetError(txt_MaxDroite, bloc("INCOHERENT") & " L2")
                End If
            End If
        End If
        If Not lErreur Then
            UserWarning(BlocMessage("ERREURSAISIE") & " :" & vbCr & ListeErreurs)
        End If
        ' Coherence failures are reported separately and override a True result even when every
        ' field passed on its own.
        If Not lcoherence Then
            UserWarning(bloc("COHERENCE") & " :" & vbCr & ListeErreurs)
            lErreur = False
        End If

        Return lErreur

    End Function
    ''' <summary>
    ''' With isolated web openings the beam rescales its openings from OldDimension, while any other
    ''' cut type loses all openings. The beam then adapts itself to the new length.
    ''' </summary>
    Private Sub AdaptePoutre(ByVal OldDimension As Double)
        If tabPoutres(iPoutreEnCours).Decoupe = Cls_Beam.Enu_TypeDecoupe.IsolatedWebOpening Then
            tabPoutres(iPoutreEnCours).AdapteANouvelleLongueurOuverturesLWO(OldDimension)
        Else
            tabPoutres(iPoutreEnCours).Ouvertures.Clear()
        End If
        tabPoutres(iPoutreEnCours).AdaptationANouvelleLongueur(OldDimension)

    End Sub

    ''' <summary>
    ''' Live check of the width boxes against LMIN..LMAX converted to display units: a failing value
    ''' is drawn in the error colour, and any edit clears the icon left by ValideSaisie. Unlike the
    ''' other handlers it does not test lBuild, so it also runs during the initial fill.
    ''' </summary>
    Private Sub GestionTextBox(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_DispoGauche.TextChanged, txt_DispoDroite.TextChanged, txt_MaxDroite.TextChanged, txt_MaxGauche.TextChanged

        Dim Dimension As Double

        If ValideSaisieTextBox(sender, True, LMIN / kUnitLongueur(indUnitLongueur), True, LMAX / kUnitLongueur(indUnitLongueur), Dimension) Then
            sender.ForeColor = ColorError.Couleur
        Else
            sender.ForeColor = ColorOK.Couleur
        End If

        Select Case sender.name
            Case Me.txt_DispoGauche.Name
                Err_DispoGauche.SetError(txt_DispoGauche, "")
            Case Me.txt_DispoDroite.Name
                Err_DispoDroite.SetError(txt_DispoDroite, "")
            Case Me.txt_MaxGauche.Name
                Err_MaxGauche.SetError(txt_MaxGauche, "")
            Case Me.txt_MaxDroite.Name
                Err_MaxDroite.SetError(txt_MaxDroite, "")
        End Select

    End Sub

    ''' <summary>
    ''' Either radio button raising CheckedChanged refreshes picture and side captions.
    ''' </summary>
    Private Sub GestionType(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles opt_Rive.CheckedChanged, opt_Intermediaire.CheckedChanged
        MAJ_Type()
    End Sub

    Private Sub MAJ_Type()
        ' For an edge beam the left side is the edge and the right the interior, hence the
        ' RIVE/INTER caption keys.
        If opt_Rive.Checked Then
            img_Dispo.Image = ListImg.Images("Rive")
            etq_DispoGauche.Text = bloc("DISPORIVE")
            etq_DispoDroite.Text = bloc("DISPOINTER")
            etq_MaxGauche.Text = bloc("MAXRIVE")
            etq_MaxDroite.Text = bloc("MAXINTER")
        Else
            img_Dispo.Image = ListImg.Images("Intermediaire")
            etq_DispoGauche.Text = bloc("DISPOGAUCHE")
            etq_DispoDroite.Text = bloc("DISPODROITE")
            etq_MaxGauche.Text = bloc("MAXGAUCHE")
            etq_MaxDroite.Text = bloc("MAXDROITE")
        End If
    End Sub
    ''' <summary>
    ''' The Lmax boxes, their labels and the caption are enabled only with the opening ticked;
    ''' otherwise the grey picture is shown.
    ''' </summary>
    Private Sub MAJ_Tremie()

        Dim lTremie As Object = chk_Tremie.Checked

        etq_MaxGauche.Enabled = CBool(lTremie)
        etq_MaxDroite.Enabled = CBool(lTremie)
        txt_MaxGauche.Enabled = CBool(lTremie)
        txt_MaxDroite.Enabled = CBool(lTremie)
        etq_UnitMaxGauche.Enabled = CBool(lTremie)
        etq_UnitMaxDroite.Enabled = CBool(lTremie)
        etq_EtqMaxGauche.Enabled = CBool(lTremie)
        etq_EtqMaxDroite.Enabled = CBool(lTremie)

        If lTremie Then
            img_Tremie.Image = ListImg.Images("Tremie")
        Else
            img_Tremie.Image = ListImg.Images("TremieGris")
        End If
        etq_LargeursMax.Enabled = CBool(lTremie)

    End Sub

    Private Sub chk_Tremie_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_Tremie.CheckedChanged
        MAJ_Tremie()

    End Sub

    Private Sub txt_Portee_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_Portee.TextChanged

        Dim Dimension As Double
        Dim minimum As Double

        ' Ignores text set by code while lBuild is on.
        If lBuild Then Exit Sub

        If tabPoutres(iPoutreEnCours).Support = Cls_Beam.Enu_Supports.BiAppuyee Then
            minimum = PORTEEMINI
        Else
            minimum = PORTEEMINICONSOLE
        End If

        ' Bounds are divided by the unit factor so they are compared in display units; a True
        ' result means the text failed.
        If ValideSaisieTextBox(sender, True, minimum / kUnitLongueur(indUnitLongueur), True, PORTEEMAXI / kUnitLongueur(indUnitLongueur), Dimension) Then
            sender.ForeColor = ColorError.Couleur
        Else
            sender.forecolor = ColorOK.Couleur
            ' Only a valid span updates Longueur. For a curved beam the radius is then held, and
            ' the rise and ratio are recomputed whichever box is the input.
            Longueur = Dimension * kUnitLongueur(indUnitLongueur)
            If lCourbe Then
                MAJ_Fleche(RCourbure, Longueur)
                MAJ_RatioCourbure()
            End If
        End If

        ' Any edit clears the icon left by ValideSaisie.
        Err_Portee.SetError(txt_Portee, "")

    End Sub
    ''' <summary>
    ''' Rise f = R - sqrt(4R² - L²)/2, equal to the Asin form in InitialisationFenetre. R = 10000
    ''' and L = 6000 give sqrt(3.64e8)/2 ≈ 9539, so f ≈ 461. When L exceeds R the rise is set to 0,
    ''' which MAJ_RatioCourbure treats as no ratio.
    ''' </summary>
    Public Sub MAJ_Fleche(ByVal RCourbure As Double, ByVal Longueur As Double)
        If Longueur <= RCourbure Then
            Fleche = RCourbure - Math.Sqrt(4 * RCourbure ^ 2 - Longueur ^ 2) / 2
        Else
            Fleche = 0
        End If
        ' lBuild guards the write so Courbure_TextChanged does not treat it as typing.
        lBuild = True
        txt_Fleche.Text = GetStringInUnit(Fleche, enu_TypeVariable.Dimension, 4, 3, False)
        lBuild = False

        ' A rise under Longueur / LMAX, 60 for a 6000 span, is shown in the error colour.
        If Fleche < Longueur / LMAX Then
            txt_Fleche.ForeColor = ColorError.Couleur
        Else
            txt_Fleche.ForeColor = ColorOK.Couleur
        End If
    End Sub
    ''' <summary>
    ''' Radius R = (4f² + L²)/(8f): f = 461 and L = 6000 give about 10000. A zero rise would divide
    ''' by zero; the RetVal branch of Courbure_TextChanged tests Fleche &gt; 0 before calling.
    ''' </summary>
    Public Sub MAJ_Rayon(ByVal Fleche As Double, ByVal Longueur As Double)

        RCourbure = (4 * Fleche ^ 2 + Longueur ^ 2) / (8 * Fleche)

        lBuild = True
        txt_Rayon.Text = GetStringInUnit(RCourbure, enu_TypeVariable.Longueur, 4, 3, False)
        lBuild = False

        ' Same lower bound as ValideSaisie: the larger of RAYONMINI and 0.75 L.
        If RCourbure < Math.Max(RAYONMINI, Longueur / 2 * 1.5) Then
            txt_Rayon.ForeColor = ColorError.Couleur
        Else
            txt_Rayon.ForeColor = ColorOK.Couleur
        End If

    End Sub

    ''' <summary>
    ''' When the user types in one curvature box, the other is recomputed and rewritten under lBuild
    ''' and the ratio refreshed; a valid entry clears the error icons of both boxes.
    ''' </summary>
    Private Sub Courbure_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_Rayon.TextChanged, txt_Fleche.TextChanged

        Dim Dimension As Double
        Dim lCourb, lSub As Boolean
        Dim RetVal As Integer
        Dim minimum As Double = 0
        Dim maximum As Double

        If lBuild Then Exit Sub

        lSub = False
        Select Case sender.name
            Case txt_Fleche.Name
                maximum = Longueur / LMAX / kUnitLongueur(indUnitDimensions)
                lCourb = True
            Case txt_Rayon.Name
                maximum = Math.Max(RAYONMINI, Longueur / 2 * 1.5) / kUnitLongueur(indUnitLongueur)
                maximum = 0
                lCourb = True
        End Select

        RetVal = ValideSaisieTextBox(sender, lCourb, maximum, lSub, minimum, Dimension)
        ' Any nonzero code marks the box in error; codes below -2 still update the derived box and
        ' ratio from Dimension, provided the value is positive.
        If RetVal Then
            sender.forecolor = ColorError.Couleur
            If RetVal < -2 Then
                Select Case sender.name
                    Case txt_Rayon.Name
                        RCourbure = Dimension * kUnitLongueur(indUnitLongueur)
                        If RCourbure > 0 Then
                            MAJ_Fleche(RCourbure, Longueur)
                            MAJ_RatioCourbure()
                        End If
                    Case txt_Fleche.Name
                        Fleche = Dimension * kUnitLongueur(indUnitDimensions)
                        If Fleche > 0 Then
                            MAJ_Rayon(Fleche, Longueur)
                            MAJ_RatioCourbure()
                        End If
                End Select
            End If
        Else
            sender.forecolor = ColorOK.Couleur
            Select Case sender.name
                Case txt_Fleche.Name
                    Err_Fleche.SetError(txt_Fleche, "")
                    Err_Rayon.SetError(txt_Rayon, "")
                    Fleche = Dimension * kUnitLongueur(indUnitDimensions)
                    MAJ_Rayon(Fleche, Longueur)
                    MAJ_RatioCourbure()
                Case txt_Rayon.Name
                    Err_Fleche.SetError(txt_Fleche, "")
                    Err_Rayon.SetError(txt_Rayon, "")
                    RCourbure = Dimension * kUnitLongueur(indUnitLongueur)
                    MAJ_Fleche(RCourbure, Longueur)
                    MAJ_RatioCourbure()
            End Select

        End If

    End Sub

    ''' <summary>
    ''' Selecting the whole text lets a new value replace the old one on typing.
    ''' </summary>
    Private Sub GestionEnterTextBox(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_DispoDroite.Enter, txt_DispoGauche.Enter, txt_MaxDroite.Enter, txt_MaxGauche.Enter

        sender.selectall()

    End Sub

    ''' <summary>
    ''' Focusing a curvature box makes it the input and the other the derived one, then recolours
    ''' both.
    ''' </summary>
    Private Sub txt_Rayon_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_Fleche.Enter, txt_Rayon.Enter

        sender.selectall()

        Select Case sender.name
            Case txt_Rayon.Name
                DefCourbe = Enu_DefCourbure.Rayon
            Case txt_Fleche.Name
                DefCourbe = Enu_DefCourbure.Fleche
        End Select

        MAJ_DefinitionCourbure()

    End Sub
End Class
