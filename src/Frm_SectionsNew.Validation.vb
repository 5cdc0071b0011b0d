Imports System.Math
Imports VB = Microsoft.VisualBasic
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports CalculNH
Partial Public Class Frm_SectionsNew
    Inherits System.Windows.Forms.Form

#Region "Validation"

    ''' <summary>
    ''' Validation des conditions préalables à l'appel à 'EnableFrame' et à TransfertSaisie
    ''' </summary>
    Public Function ValideSaisie() As Boolean
        ' lValide starts True and is combined with And after every field check, so one failed
        ' field makes the result False while the remaining fields are still checked and marked.
        Dim lValide As Boolean = True
        Dim strMessage As String
        Dim lReturn As Boolean
        Dim sEP As Single
        Dim sAS, sAI, sAR As Single

        '--------------------------------------------------------------------------------
        'Recuperation des valeurs dans les cadres de texte et test des valeurs saisies
        '--------------------------------------------------------------------------------
        Dim sErreur As Single
        'Rayon : Supérieur à la longueur de la poutre
        If lCourbe Then
            ' Curved beams only: the entered radius RCourbure, widened by the tolerance EPSRAYON,
            ' must reach RayonMin. For example, RayonMin = 12 and RCourbure = 10 fail whenever
            ' EPSRAYON is below 2.
            If RayonMin > (RCourbure + EPSRAYON) Then
                lValide = False
                ' The warning has two lines joined by vbCr. Each template has its placeholder
                ' filled by RemplaceDollar with a value formatted in the current length unit.
                strMessage = RemplaceDollar(strRadiusMin1, GetStringInUnit(RayonMin, Enu_TypeVariable.Longueur)) + vbCr
                strMessage = strMessage + RemplaceDollar(strRadiusMin2, GetStringInUnit(RCourbure, Enu_TypeVariable.Longueur))
                UserWarning(strMessage)
            End If
        End If

        ' Custom dimensions are read only when lAutorisePRS is set. Otherwise sections come from
        ' the catalogue and only the height and ratio checks further down apply.
        If lAutorisePRS Then
            'Profil supérieur : 
            If MySectionSup.lUser Then
                ' The five dimension checks differ only in the control, their slot in tabErrorP
                ' (0–4 for the top section), the two numeric values passed (HauteurProfileMINI and
                ' 2 for Ht, 0.05 and 0.5 for bf, EPMINI and 0.1 for tf and tw, 0 and 0.1 for rc)
                ' and the label. Each call reports pass or fail through lReturn.
                GestionErreurTextBox(txt_HtS, tabErrorP(0), LimitesACB.HauteurProfileMINI, True, 2, True, kUnitLongueur(indUnitDimensions), lReturn, "Ht", BlocMessage("ERRVALEUR"), BlocMessage("ERRVALNUM"), BlocMessage("ERRVALHLIM"), tabUnitLongueur(indUnitDimensions), sErreur)
                lValide = lValide And lReturn
                GestionErreurTextBox(txt_BfS, tabErrorP(1), 0.05, True, 0.5, True, kUnitLongueur(indUnitDimensions), lReturn, "bf", BlocMessage("ERRVALEUR"), BlocMessage("ERRVALNUM"), BlocMessage("ERRVALHLIM"), tabUnitLongueur(indUnitDimensions), sErreur)
                lValide = lValide And lReturn
                GestionErreurTextBox(txt_TfS, tabErrorP(2), EPMINI, True, 0.1, True, kUnitLongueur(indUnitDimensions), lReturn, "tf", BlocMessage("ERRVALEUR"), BlocMessage("ERRVALNUM"), BlocMessage("ERRVALHLIM"), tabUnitLongueur(indUnitDimensions), sErreur)
                lValide = lValide And lReturn
                GestionErreurTextBox(txt_TwS, tabErrorP(3), EPMINI, True, 0.1, True, kUnitLongueur(indUnitDimensions), lReturn, "tw", BlocMessage("ERRVALEUR"), BlocMessage("ERRVALNUM"), BlocMessage("ERRVALHLIM"), tabUnitLongueur(indUnitDimensions), sErreur)
                lValide = lValide And lReturn
                GestionErreurTextBox(txt_RcS, tabErrorP(4), 0, True, 0.1, True, kUnitLongueur(indUnitDimensions), lReturn, "rc", BlocMessage("ERRVALEUR"), BlocMessage("ERRVALNUM"), BlocMessage("ERRVALHLIM"), tabUnitLongueur(indUnitDimensions), sErreur)
                lValide = lValide And lReturn
                ' fy and fu are checked only when an imposed yield strength is chosen. When a
                ' grade from the list is selected, these boxes are not read here.
                If opt_FyImpoSup.Checked Then
                    GestionErreurTextBox(txt_FyFS, tabErrorP(10), 0, True, 0, False, kUnitPression(indUnitPression), lReturn, "fy", BlocMessage("ERRVALEUR"), BlocMessage("ERRVALNUM"), BlocMessage("ERRVALHLIM"), tabUnitPression(indUnitPression), sErreur)
                    lValide = lValide And lReturn
                    GestionErreurTextBox(txt_FuFS, tabErrorP(12), 0, True, 0, False, kUnitPression(indUnitPression), lReturn, "fu", BlocMessage("ERRVALEUR"), BlocMessage("ERRVALNUM"), BlocMessage("ERRVALHLIM"), tabUnitPression(indUnitPression), sErreur)
                    lValide = lValide And lReturn
                End If
            End If
            'Profile inférieur bis
            If Not lSymetric And MySectionInf.lUser Then
                ' The bottom section is checked only when it is custom and the beam is not
                ' symmetric. When symmetric, SymetriseSection copies the top section into it, so
                ' the top checks cover both. Slots 5–13 are used here, so tabErrorP needs at least
                ' 14 entries.
                GestionErreurTextBox(txt_HtI, tabErrorP(5), LimitesACB.HauteurProfileMINI, True, 2, True, kUnitLongueur(indUnitDimensions), lReturn, "Ht", BlocMessage("ERRVALEUR"), BlocMessage("ERRVALNUM"), BlocMessage("ERRVALHLIM"), tabUnitLongueur(indUnitDimensions), sErreur)
                lValide = lValide And lReturn
                GestionErreurTextBox(txt_BfI, tabErrorP(6), 0.05, True, 0.5, True, kUnitLongueur(indUnitDimensions), lReturn, "bf", BlocMessage("ERRVALEUR"), BlocMessage("ERRVALNUM"), BlocMessage("ERRVALHLIM"), tabUnitLongueur(indUnitDimensions), sErreur)
                lValide = lValide And lReturn
                GestionErreurTextBox(txt_TfI, tabErrorP(7), EPMINI, True, 0.1, True, kUnitLongueur(indUnitDimensions), lReturn, "tf", BlocMessage("ERRVALEUR"), BlocMessage("ERRVALNUM"), BlocMessage("ERRVALHLIM"), tabUnitLongueur(indUnitDimensions), sErreur)
                lValide = lValide And lReturn
                GestionErreurTextBox(txt_TwI, tabErrorP(8), EPMINI, True, 0.1, True, kUnitLongueur(indUnitDimensions), lReturn, "tw", BlocMessage("ERRVALEUR"), BlocMessage("ERRVALNUM"), BlocMessage("ERRVALHLIM"), tabUnitLongueur(indUnitDimensions), sErreur)
                lValide = lValide And lReturn
                GestionErreurTextBox(txt_RcI, tabErrorP(9), 0, True, 0.1, True, kUnitLongueur(indUnitDimensions), lReturn, "rc", BlocMessage("ERRVALEUR"), BlocMessage("ERRVALNUM"), BlocMessage("ERRVALHLIM"), tabUnitLongueur(indUnitDimensions), sErreur)
                lValide = lValide And lReturn
                If Me.opt_FyImpoInf.Checked Then
                    GestionErreurTextBox(txt_FyFI, tabErrorP(11), 0, True, 0, False, kUnitPression(indUnitPression), lReturn, "fy", BlocMessage("ERRVALEUR"), BlocMessage("ERRVALNUM"), BlocMessage("ERRVALHLIM"), tabUnitPression(indUnitPression), sErreur)
                    lValide = lValide And lReturn
                    GestionErreurTextBox(txt_FuFI, tabErrorP(13), 0, True, 0, False, kUnitPression(indUnitPression), lReturn, "fu", BlocMessage("ERRVALEUR"), BlocMessage("ERRVALNUM"), BlocMessage("ERRVALHLIM"), tabUnitPression(indUnitPression), sErreur)
                    lValide = lValide And lReturn
                End If
            End If
        End If

        '------------------------------------------------------------------------------------------------------------------------------
        ' Affichage des "erreurs"
        '------------------------------------------------------------------------------------------------------------------------------
        If (Not chk_PRSSup.Checked Or Not lAutorisePRS) AndAlso MySectionSup.Ht < LimitesACB.HauteurProfileMINI Then
            ' Minimum height for a top section taken from the catalogue (custom box unchecked, or
            ' custom entry not allowed). It reads the section object's Ht rather than a text box.
            ' This check runs even if an earlier field already failed.
            strMessage = RemplaceDollar(strHauteurMini, GetString(LimitesACB.HauteurProfileMINI, Enu_TypeVariable.Dimension))
            MessageBox.Show(strMessage, "ACB+", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            lValide = False
        End If
        ' From here on, each check runs only while lValide is still True. After the first failure
        ' no further warning is shown, so the user sees at most one of these message boxes.
        If Not lSymetric And lValide Then
            If (Not chk_PRSInf.Checked Or Not lAutorisePRS) AndAlso MySectionInf.Ht < LimitesACB.HauteurProfileMINI Then
                strMessage = RemplaceDollar(strHauteurMini, GetString(LimitesACB.HauteurProfileMINI, Enu_TypeVariable.Dimension))
                MessageBox.Show(strMessage, "ACB+", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                lValide = False
            End If
        End If
        ' Ratio semelle
        If Not lSymetric And lValide Then
            ' Flange areas are Bf × Tf. Dividing the larger by the smaller gives a ratio of at
            ' least 1 whichever section is bigger. For example, 0.3 × 0.02 = 0.006 against 0.2 ×
            ' 0.015 = 0.003 gives 2.00.
            sAS = MySectionSup.Bf * MySectionSup.Tf
            sAI = MySectionInf.Bf * MySectionInf.Tf
            sAR = Max(sAS, sAI) / Min(sAS, sAI)
            If sAR > LimitesACB.RatioAireSemellesMAXI Then
                ' RemplaceDollar is applied twice, first with the computed ratio and then with the
                ' limit, both as text with two decimals.
                strMessage = RemplaceDollar(strRatioMaxi, Format(sAR, "0.00"))
                strMessage = RemplaceDollar(strMessage, Format(LimitesACB.RatioAireSemellesMAXI, "0.00"))
                MessageBox.Show(strMessage, "ACB+", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                lValide = False
            End If
        End If
        ' Rapport Ht
        If Not lSymetric And lValide Then
            ' Same larger-over-smaller rule applied to the heights. For example, Ht = 0.6 and 0.4
            ' give 1.50, which is rejected when RatioHauteurProfileMAXI is below that.
            sEP = Max(MySectionSup.Ht, MySectionInf.Ht) / Min(MySectionSup.Ht, MySectionInf.Ht)
            If sEP > LimitesACB.RatioHauteurProfileMAXI Then
                strMessage = RemplaceDollar(strRatioHauteurMaxi, Format(sEP, "0.00"))
                strMessage = RemplaceDollar(strMessage, Format(LimitesACB.RatioHauteurProfileMAXI, "0.00"))
                MessageBox.Show(strMessage, "ACB+", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                lValide = False
            End If
        End If

        ' True only if the radius, every checked field, the height minimum and both ratios all
        ' passed.
        Return lValide
    End Function

#End Region

#Region "Instructions de pré-calcul"

    ''' <summary>
    ''' Copies the edited sections into the beam tabPoutres(iPoutreEnCours). lModifP is reset here
    ''' and then reported back to the caller. The summary above names ValideSaisie as the check to
    ''' run before this.
    ''' </summary>
    Public Sub TransfertSaisie(ByRef lModifP As Boolean)
        Dim lMAJBarres As Boolean
        lModifP = False

        lMAJBarres = False

        ' The same lModifP and lMAJBarres variables are passed ByRef to each TransfertFrom call,
        ' so either section transfer can set them.
        tabPoutres(iPoutreEnCours).SectionSup.TransfertFrom(MySectionSup, lModifP, lMAJBarres)

        ' For a SmartBeam, the beam's bottom section is also filled from MySectionSup, and
        ' MySectionInf is not used.
        If lSmartBeam Then
            tabPoutres(iPoutreEnCours).SectionInf.TransfertFrom(MySectionSup, lModifP, lMAJBarres)
        Else
            tabPoutres(iPoutreEnCours).SectionInf.TransfertFrom(MySectionInf, lModifP, lMAJBarres)
        End If

        ' A change in symmetry alone counts as a modification, even when both sections are
        ' unchanged.
        If lSymetric <> tabPoutres(iPoutreEnCours).lSymetric Then lModifP = True
        tabPoutres(iPoutreEnCours).lSymetric = lSymetric
        ' EstModifiee is called only when a transfer or the symmetry flag reported a change.
        If lModifP Or lMAJBarres Then
            tabPoutres(iPoutreEnCours).EstModifiee()
        End If
    End Sub

#End Region

#Region "Remplissage des grilles"

    ''' <summary>
    ''' Prétraitement pour un Look plus sympathique pour les grilles
    ''' </summary>
    Public Sub PrepareLookGrille(ByVal MyGrille As DataGridView, ByVal ColHiStar As DataGridViewTextBoxColumn, ByVal ColListe As DataGridViewTextBoxColumn, ByVal BackColor As Color, ByVal RatioHI As Single)


        '--------------------------------------------------------------
        'On masque les bords
        MyGrille.CellBorderStyle = DataGridViewCellBorderStyle.None

        'On virer le Padding
        MyGrille.DefaultCellStyle.Padding = New Padding(0)

        'On change de police
        MyGrille.Font = New Font(MyGrille.Font.FontFamily, 8, FontStyle.Regular, GraphicsUnit.Point)

        'On change les bords de la grille
        MyGrille.BorderStyle = BorderStyle.Fixed3D

        'On change la couleur de fond
        MyGrille.BackgroundColor = BackColor
        'On change l'alignement pour une jolie présentation
        ColListe.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        ' Both columns are left-aligned. The HI column also gets the ColorGridHI text colour
        ' below.
        ColHiStar.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

        'Ajustement largeur colonne
        ColHiStar.Width = CInt(MyGrille.Width * RatioHI)
        ' The grid width is split by RatioHI. For example, width 200 and RatioHI 0.25 give 50 for
        ' the HI column and 150 for the list. CInt rounds each part.
        ColListe.Width = CInt(MyGrille.Width * (1 - RatioHI))
        ColHiStar.DefaultCellStyle.ForeColor = ColorGridHI
    End Sub

    ''' <summary>
    ''' One row per entry of Cls_Acier.ListeNuance: the grade name in column 0 and tabHI at the same
    ''' index in column 1. tabHI must therefore have at least as many entries.
    ''' </summary>
    Public Sub RemplissageGrilleNuances(ByRef MyGrille As DataGridView)
        Dim i, row, j As Integer

        With MyGrille
            .Rows.Clear()
            For i = 0 To Cls_Acier.ListeNuance.GetLength(0) - 1
                .Rows.Add()
                ' After Add, Rows.Count − 1 is the index of the row just added.
                row = .Rows.Count
                .Rows(row - 1).Height = 19
                j = 0
                .Item(j + 0, row - 1).Value = Cls_Acier.ListeNuance(i)
                .Item(j + 1, row - 1).Value = tabHI(i)
            Next i
        End With
    End Sub

    ''' <summary>
    ''' Lists the profiles of the range Gamme in the order Catalogue.Item(Gamme) enumerates them.
    ''' Column 0 holds the label, and column 1 holds strHISTAR when IndHI is 1, otherwise it stays
    ''' empty.
    ''' </summary>
    Public Sub RemplissageGrilleProfile(ByVal MyGrille As DataGridView, ByVal Gamme As String)
        Dim row As Integer
        Dim lBuildOld As Boolean
        Dim MySection As Cls_Section

        With MyGrille
            ' lBuild is raised while rows are added and then restored to its earlier value rather
            ' than set to False. A fill run during an outer build therefore leaves that build
            ' state in place.
            lBuildOld = lBuild
            row = 0
            lBuild = True
            .Rows.Clear()
            Dim myKVPair As KeyValuePair(Of String, Cls_Section)
            For Each myKVPair In Catalogue.Item(Gamme)

                .Rows.Add()
                row += 1
                .Rows(row - 1).Height = 19
                .Item(0, row - 1).Value = myKVPair.Value.Etiquette
                If myKVPair.Value.IndHI = 1 Then
                    .Item(1, row - 1).Value = strHISTAR
                Else
                    .Item(1, row - 1).Value = ""
                End If
            Next
            lBuild = lBuildOld
        End With
    End Sub
#End Region

#Region "Affichage de la section "
    ''' <summary>
    ''' Every img_Section.Invalidate in the handlers below leads here, so the drawing always
    ''' reflects the current MySectionSup and MySectionInf.
    ''' </summary>
    Private Sub img_Section_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles img_Section.Paint
        DrawSectionACB(e.Graphics, sHI, sWI)
    End Sub

    ''' <summary>
    ''' Instructions de dessin proprement dites.
    ''' </summary>
    ''' <param name="MyGr">Objet graphique</param>
    ''' <param name="sHI">Rapport hauteur image / Hauteur feuille</param>
    ''' <param name="sWI">Rapport largeur image / Largeur feuille</param>
    Public Sub DrawSectionACB(ByVal MyGr As Graphics, ByVal sHI As Single, ByVal sWI As Single)
        ' Value passed to DrawTe for each section: the larger of half the height minus the web
        ' thickness, and flange plus root radius plus 0.005. For example, Ht 0.6, Tw 0.01, Tf
        ' 0.02, Rc 0.02 give max(0.29, 0.045) = 0.29.
        Dim sTfS, sTfI As Double
        sTfS = Max(MySectionSup.Ht / 2 - MySectionSup.Tw, MySectionSup.Tf + MySectionSup.Rc + 0.005)
        sTfI = Max(MySectionInf.Ht / 2 - MySectionInf.Tw, MySectionInf.Tf + MySectionInf.Rc + 0.005)
        Dim sDecalF As Single


        ' Must run before drawing, because it fills MyParAff and sDecalF, which every draw call
        ' below uses.
        InitialisationParAff(lSmartBeam, sDecalF)

        ' A SmartBeam is drawn as one full section from the top profile. Otherwise the two
        ' sections are drawn as tees, told apart by the True/False argument. Any section whose
        ' DimensionsOK is False is skipped while the other is still drawn.
        If lSmartBeam Then
            If MySectionSup.DimensionsOK Then MySectionSup.DrawSection(MyGr, sHI, sWI, MyParAff, sDecalF, strHISTAR)
        Else
            If MySectionSup.DimensionsOK Then MySectionSup.DrawTe(MyGr, sHI, sWI, MyParAff, True, sTfS, sDecalF, strHISTAR, False)
            If MySectionInf.DimensionsOK Then MySectionInf.DrawTe(MyGr, sHI, sWI, MyParAff, False, sTfI, sDecalF, strHISTAR, False)
        End If
    End Sub

    ''' <summary>
    ''' Deux cas possibles selon lSmartBeam : Affichage de Profile SH ou de Profile I+SI
    ''' pour pouvoir réutiliser la fonction de dessin pour les attributs de haut de profile.
    ''' </summary>
    Public Sub InitialisationParAff(ByVal lSmartBeam As Boolean, ByRef sDecalF As Single)
        Dim sXRef, sDecalX, sXmin, sYMin, sYMAx As Single

        ' SmartBeam window: all sizes come from the top section, with a vertical margin of 1.5 ×
        ' Tf above and below. The half width is widened by DecalLabel relative to sWI. For
        ' example, Bf 0.2, DecalLabel 0.1 and sWI 0.5 give 0.1 + 0.04 = 0.14.
        If lSmartBeam Then
            sDecalF = 1.5 * MySectionSup.Tf
            sXRef = MySectionSup.Bf / 2
            sDecalX = 2 * sXRef * DecalLabel / sWI
            sXRef += sDecalX
            sXmin = -sXRef
            sYMin = -MySectionSup.Ht / 2 - sDecalF
            sYMAx = MySectionSup.Ht / 2 + sDecalF
        Else
            ' Two-section window: the margin uses the thicker flange and the width uses the wider
            ' flange. The window runs from half the bottom section's height below the axis to half
            ' the top section's height above it.
            sDecalF = 1.5 * Max(MySectionSup.Tf, MySectionInf.Tf)
            sXRef = Max(MySectionSup.Bf, MySectionInf.Bf) / 2
            sDecalX = 2 * sXRef * DecalLabel / sWI
            sXRef += sDecalX
            sXmin = -sXRef
            sYMin = -MySectionInf.Ht / 2 - sDecalF
            sYMAx = MySectionSup.Ht / 2 + sDecalF
        End If

        ' The window is passed as origin (sXmin, sYMin), width 2 × sXRef and height sYMAx − sYMin,
        ' together with the image ratios.
        ParametresAffichage(MyParAff, sXmin, sYMin, sXRef - sXmin, sYMAx - sYMin, sWI, sHI)
    End Sub

#End Region

#Region "Gestions évènements"

    Private Sub chk_PRSSup_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chk_PRSSup.CheckedChanged

        ' Switching to custom entry shows the dimension and steel panels and hides the catalogue
        ' panel, and the reverse when switching back.
        MySectionSup.lUser = chk_PRSSup.Checked
        pan_PRS_Sup.Visible = MySectionSup.lUser
        pan_AcierSup.Visible = MySectionSup.lUser
        pan_CatalogueSup.Visible = Not MySectionSup.lUser
        ' When symmetric, the bottom check box follows the top one. A change there raises
        ' chk_PRSInf_CheckedChanged, which updates the bottom panels.
        If lSymetric Then
            chk_PRSInf.Checked = chk_PRSSup.Checked
        End If

        img_Section.Invalidate()

    End Sub

    Private Sub chk_PRSInf_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chk_PRSInf.CheckedChanged
        ' Same panel switching as for the top section, without any symmetry mirroring.
        MySectionInf.lUser = chk_PRSInf.Checked
        pan_PRS_Inf.Visible = MySectionInf.lUser
        pan_AcierInf.Visible = MySectionInf.lUser
        pan_CatalogueInf.Visible = Not MySectionInf.lUser


        img_Section.Invalidate()

    End Sub

#Region "Justification"
    Private Sub chk_Symetric_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chk_Symetric.CheckedChanged

        ' lSymetric must be set before SymetriseSection, which copies the top section into the
        ' bottom only when this flag is True.
        lSymetric = chk_Symetric.Checked
        SymetriseSection()
        If lSymetric Then
            ' While symmetric, the bottom controls are disabled and the bottom grid columns greyed
            ' with ColorUnSelected. The PRS and steel panels are touched only when custom entry is
            ' allowed.
            pan_CatalogueInf.Enabled = False
            chk_PRSInf.Enabled = False
            If lAutorisePRS Then
                pan_PRS_Inf.Enabled = False
                pan_AcierInf.Enabled = False
            End If
            Col_NuanceInf.DefaultCellStyle.ForeColor = ColorUnSelected
            Col_ListeInf.DefaultCellStyle.ForeColor = ColorUnSelected
            Col_HISTARInf.DefaultCellStyle.ForeColor = ColorUnSelected
            Col_DisHISTARInf.DefaultCellStyle.ForeColor = ColorUnSelected
            img_Section.Invalidate()
        Else
            pan_CatalogueInf.Enabled = True
            chk_PRSInf.Enabled = True
            If lAutorisePRS Then
                pan_PRS_Inf.Enabled = True
                pan_AcierInf.Enabled = True
            End If
            ' Leaving symmetry restores the normal colours: ColorSelected for the list columns and
            ' ColorGridHI for the HI columns.
            Col_NuanceInf.DefaultCellStyle.ForeColor = ColorSelected
            Col_ListeInf.DefaultCellStyle.ForeColor = ColorSelected
            Col_HISTARInf.DefaultCellStyle.ForeColor = ColorGridHI
            Col_DisHISTARInf.DefaultCellStyle.ForeColor = ColorGridHI

        End If

        MAJ_DonneesFinales()

    End Sub
#End Region

#Region "Acier"
    Private Sub chk_HiStarSup_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chk_HiStarSup.CheckedChanged
        ' The flag is copied to the custom-panel check box only outside a build, then copied to
        ' the bottom section through SymetriseSection when symmetric.
        MySectionSup.Acier.lHiStar = chk_HiStarSup.Checked
        If Not lBuild Then chk_HistarCustomSup.Checked = chk_HiStarSup.Checked
        SymetriseSection()
        img_Section.Invalidate()
        MAJ_DonneesFinales()
    End Sub

    Private Sub chk_HiStarInf_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chk_HiStarInf.CheckedChanged
        MySectionInf.Acier.lHiStar = chk_HiStarInf.Checked
        ' Unlike the top handler, MAJ_DonneesFinales is also skipped while lBuild is set.
        If Not lBuild Then chk_HiStarCustomInf.Checked = chk_HiStarInf.Checked
        img_Section.Invalidate()
        If Not lBuild Then MAJ_DonneesFinales()
    End Sub

    ''' <summary>
    ''' Copies the whole top section into the bottom one and refreshes the bottom controls through
    ''' AffichageSectionInf. It does nothing when the beam is not symmetric.
    ''' </summary>
    Private Sub SymetriseSection()
        If lSymetric Then
            MySectionInf.TransfertFrom(MySectionSup)
            AffichageSectionInf()
        End If
    End Sub
#End Region

    Private Sub GestionChoixAcierSup(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles opt_FyImpoSup.CheckedChanged, opt_NuanceSup.CheckedChanged
        ' Wired to both option buttons, so it reads the grade option's state rather than the
        ' sender. lFyImpose is always the opposite of choosing a grade from the list.
        lNuanceSup = opt_NuanceSup.Checked
        MAJ_CustomAcierSup()
        MySectionSup.Acier.lFyImpose = Not lNuanceSup
        If lSymetric Then
            ' Setting both bottom options raises GestionChoixAcierInf, which updates
            ' MySectionInf's steel settings.
            opt_FyImpoInf.Checked = opt_FyImpoSup.Checked
            opt_NuanceInf.Checked = opt_NuanceSup.Checked
        End If
        img_Section.Invalidate()
    End Sub

    Private Sub GestionChoixAcierInf(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles opt_FyImpoInf.CheckedChanged, opt_NuanceInf.CheckedChanged
        lNuanceInf = opt_NuanceInf.Checked
        MAJ_CustomAcierInf()
        MySectionInf.Acier.lFyImpose = Not lNuanceInf
        img_Section.Invalidate()
    End Sub

#Region "Changement de gamme"
    Private Sub GestionGammeChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lst_GammeS.SelectedIndexChanged, lst_GammeI.SelectedIndexChanged
        Dim lModifP As Boolean
        ' The sender's name decides which list changed. The grid is refilled in every case, but
        ' the section changes only outside a build.
        Select Case sender.name

            Case lst_GammeS.Name
                RemplissageGrilleProfile(Grid_ProfilesSup, lst_GammeS.Text)
                If Not lBuild Then
                    MySectionSup.Gamme = lst_GammeS.Text
                    ' A new range selects its first profile: the label from row 0, column 0 of the
                    ' refilled grid, whose dimensions are then loaded from the catalogue.
                    MySectionSup.Etiquette = Grid_ProfilesSup.Item(0, 0).Value.ToString
                    ' lModifP is only local here. The beam itself is updated later through
                    ' TransfertSaisie.
                    MySectionSup.TransfertFromCatalogue(MySectionSup.Gamme, MySectionSup.Etiquette, lModifP)
                    If lSymetric Then
                        ' Mirroring the index raises this handler again for lst_GammeI when the
                        ' index actually changes, which reloads the bottom section.
                        lst_GammeI.SelectedIndex = lst_GammeS.SelectedIndex
                    End If
                    img_Section.Invalidate()
                    MAJ_DonneesFinales()
                End If
            Case lst_GammeI.Name
                RemplissageGrilleProfile(Grid_ProfilesInf, lst_GammeI.Text)
                If Not lBuild Then
                    MySectionInf.Gamme = lst_GammeI.Text
                    MySectionInf.Etiquette = Grid_ProfilesInf.Item(0, 0).Value.ToString
                    MySectionInf.TransfertFromCatalogue(MySectionInf.Gamme, MySectionInf.Etiquette, lModifP)
                    img_Section.Invalidate()
                    MAJ_DonneesFinales()
                End If

        End Select

    End Sub
#End Region

#End Region

End Class
