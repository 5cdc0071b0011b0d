Imports System.Math
Imports System.Windows.Forms
Imports System.Drawing
Imports LorlaZo.ConstantesDessin3D

''' <summary>
''' Edits the opening states of the current beam on a working copy, MyBeam, taken from
''' tabPoutres(iPoutreEnCours) when the form loads. Painting draws that copy and sets the screen
''' scale, MyParAff. Mouse moves hit-test that scale to find the hovered opening; clicks build
''' SelectedCells, and the radio buttons write a fill state to every selected opening. Valider and
''' Precedent run ValideSaisie (ring limits, slenderness, minimum unfilled openings) and then
''' TransfertSaisie, which copies the results back into tabPoutres. The shared global iComWnd is
''' read once on entry to detect wizard mode, then set to tell the caller which window comes next.
''' </summary>
Public Class Frm_EtatCellules
    ''' <summary>
    ''' True only while InitialisationFenetre runs; the TextChanged handlers and WhereIsTheMouse
    ''' return early so that filling the text boxes does not write back into MyBeam.
    ''' </summary>
    Private lBuild As Boolean
    Private strOK As String
    Private strNext As String
    Private strCancel As String
    Private strPrev As String
    Private strMWarning As String

    ''' <summary>
    ''' Set from iComWnd on entry: any value other than Nulle means the form was opened as a wizard
    ''' step.
    ''' </summary>
    Private lWizard As Boolean
    Private lCourbe As Boolean
    ''' <summary>
    ''' True when any opening of MyBeam is ring-stiffened; shows the ring group and decides whether
    ''' ring values are validated and transferred.
    ''' </summary>
    Private lRaidi As Boolean

    ''' <summary>
    ''' Working copy: all edits land here and reach tabPoutres only through TransfertSaisie.
    ''' </summary>
    Private MyBeam As New Cls_Beam("Local")
    Private MyParAff As strAffichage

    ''' <summary>
    ''' Index into MyBeam.Ouvertures of the opening under the cursor, or -1; the Prev value lets a
    ''' repaint happen only when the hovered opening changes.
    ''' </summary>
    Private iCellMouseMove As Integer = -1
    Private iCellMouseMovePrev As Integer = -1
    ''' <summary>
    ''' Indices into MyBeam.Ouvertures; the same indices address tabPoutres openings, because the
    ''' copy keeps the same order.
    ''' </summary>
    Private SelectedCells As New List(Of Integer)

    ''' <summary>
    ''' Cursor position in picture-box pixels; xReel and yReel hold the same point in beam
    ''' coordinates.
    ''' </summary>
    Private xSouris As Single
    Private ySouris As Single
    Private xReel As Single
    Private yReel As Single

    Private MyFont As Font
    Private MyPen As Pen

    ''' <summary>
    ''' sqrt(235 / Fy) with the lower of the beam's two yield limits; for Fy = 355 this gives about
    ''' 0.814.
    ''' </summary>
    Private EpsilonRing As Double
    Private strWarningRingClass3 As String

    ''' <summary>
    ''' Share of the picture height used for the beam drawing; the area below it holds the leader
    ''' lines and group boxes.
    ''' </summary>
    Const SEPARATION As Double = 0.6
    Dim wBoxRing As Double
    ''' <summary>
    ''' Pixel margin that keeps the moved group boxes inside grp_Main.
    ''' </summary>
    Const BORDURE As Single = 10

    ''' <summary>
    ''' Limits are in the internal length unit, and InitialisationFenetre overwrites these starting
    ''' values from the beam's dimensions.
    ''' </summary>
    Private EPMIN As Double = 0.003
    Private EPMAX As Double
    Private LMIN As Double = 0.003
    Private LMAX As Double

    ''' <summary>
    ''' Initialisation must run first, because GestionLangue picks the OK or Next caption from
    ''' lWizard.
    ''' </summary>
    Private Sub Frm_CellulesNew_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        InitialisationFenetre()
        GestionLangue()
    End Sub
    ''' <summary>
    ''' Labels come from the "#FRMCELLULESNEW" block of the language file; a missing key throws
    ''' inside the Try, so labels after it keep their designer text and an error is reported.
    ''' </summary>
    Private Sub GestionLangue()
        Dim LOF_DialogBox As New cls_LinesOfFile(FileACB.Langue, "#FRMCELLULESNEW")
        Dim dicoBloc As New Generic.Dictionary(Of String, String)
        LOF_DialogBox.CreationBloc(dicoBloc)
        Try
            Me.Text = dicoBloc.Item("TITLE")
            cmd_Valider.Text = dicoBloc.Item("OK")
            cmd_Annuler.Text = dicoBloc.Item("CANCEL")
            cmd_Precedent.Text = "< " & dicoBloc.Item("PREVIOUS")

            opt_CellNormale.Text = dicoBloc.Item("CELLNORMAL")
            opt_CellRaidie.Text = dicoBloc.Item("CELLRING")
            opt_CellRebouchee.Text = dicoBloc.Item("CELLFILLED")
            grp_Main.Text = ""
            grp_Definition.Text = dicoBloc.Item("GRPDEFINITION")
            grp_Raidisseur.Text = dicoBloc.Item("GRPRING")
            etq_Epaisseur.Text = dicoBloc.Item("THICKNESS")
            etq_Largeur.Text = dicoBloc.Item("WIDTH")
            etq_Nuance.Text = dicoBloc.Item("GRADE")
            etq_Annonce.Text = dicoBloc.Item("LABEL")
            strWarningRingClass3 = dicoBloc.Item("RINGCLASS3")

            strOK = dicoBloc.Item("OK")
            strNext = dicoBloc.Item("NEXT") & " >"
            strPrev = "< " & dicoBloc.Item("PREVIOUS")
            strCancel = dicoBloc.Item("CANCEL")

            strMWarning = dicoBloc.Item("MININOFILLED")


        Catch ex As Exception
            Mod_Outils.GestionErreursACB(Me.Name, "GestionLangue", "Probleme dans la lecture des champs langue")
        End Try

        ' Outside the Try so the button caption is chosen even when a language key is missing:
        ' Next in the wizard, OK otherwise.
        If Not lWizard Then cmd_Valider.Text = strOK Else cmd_Valider.Text = strNext

    End Sub

    Private Sub InitialisationFenetre()

        lBuild = True
        Me.Icon = Frm_LorlaZo.Icon
        ' iComWnd must be read before the next line overwrites it.
        lWizard = iComWnd <> Enu_Fenetre.Nulle

        ' Cancel is the default result, so closing through Annuler or the window's close box
        ' reports a cancel; only Valider and Precedent replace it.
        iComWnd = Enu_Fenetre.Annuler

        cmd_Precedent.Visible = lWizard

        HelpProvider.HelpNamespace = FileACB.Help

        SelectedCells.Clear()
        grp_Definition.Visible = False

        wBoxRing = grp_Raidisseur.Width

        ' Copies the current beam into MyBeam so changes can be discarded on cancel.
        MyBeam.TransfertFrom(tabPoutres(iPoutreEnCours))

        lCourbe = (MyBeam.Type = Cls_Beam.Enu_TypeBeam.PoutreCourbe)

        img_Main.Invalidate()

        lRaidi = MyBeam.HasStiffenedOpenings
        grp_Raidisseur.Visible = lRaidi

        etq_UnitEpaisseur.Text = tabUnitLongueur(indUnitDimensions)
        etq_UnitLargeur.Text = tabUnitLongueur(indUnitDimensions)

        cmb_Nuance.Items.Clear()
        For i As Integer = 0 To Cls_Acier.ListeNuance.GetUpperBound(0)
            cmb_Nuance.Items.Add(Cls_Acier.ListeNuance(i))
        Next
        cmb_Nuance.Text = MyBeam.RingNuance

        ' Filled while lBuild is True, so the TextChanged handlers skip validation and do not
        ' touch MyBeam.
        txt_Epaisseur.Text = GetStringNoUnit(MyBeam.RingEp, Enu_TypeVariable.Dimension)
        txt_Largeur.Text = GetStringNoUnit(MyBeam.RingWidth, Enu_TypeVariable.Dimension)

        MyFont = New Font("Arial", 8, FontStyle.Bold)
        MyPen = New Pen(Color.LightSlateGray, 1)

        PrepareErreurTextBox(Err_Epaisseur, txt_Epaisseur, False)
        PrepareErreurTextBox(Err_Largeur, txt_Largeur, False)

        ' Minimum ring thickness is half the thinner web; webs of 10 and 12 give 5.
        EPMIN = Min(MyBeam.SectionSup.Tw, MyBeam.SectionInf.Tw) / 2

        ' Maximum thickness is a tenth of the smaller of the first and last opening diameters,
        ' e.g. 400 and 450 give 40; with no openings it falls back to a twentieth of HauteurOri.
        If MyBeam.Ouvertures.Count > 0 Then
            EPMAX = Min(MyBeam.Ouvertures.Item(0).Diametre, MyBeam.Ouvertures.Item(MyBeam.Ouvertures.Count - 1).Diametre) / 10
        Else
            EPMAX = MyBeam.HauteurOri / 20
        End If

        ' Ring width must lie between half the narrower flange and the full narrower flange;
        ' flanges of 200 and 180 give 90 to 180.
        LMIN = Min(MyBeam.SectionSup.Bf, MyBeam.SectionInf.Bf) / 2
        LMAX = Min(MyBeam.SectionSup.Bf, MyBeam.SectionInf.Bf)

        Dim xx, xy As Double
        ' LimitesFy returns two yield values; the smaller one is kept so the slenderness limit is
        ' the stricter one.
        tabPoutres(Mod_Declarations.iPoutreEnCours).LimitesFy(xy, xx)
        Dim Fy As Double = Min(xx, xy)
        EpsilonRing = Sqrt(235 / Fy)

        'prepare le raidissage anulaire
        GestionRaidAnnulaire()

        lBuild = False
    End Sub
    ''' <summary>
    ''' In expert mode the stiffened option is always offered. Otherwise it is shown, disabled, only
    ''' when some opening is already stiffened, so the existing state is displayed but no new
    ''' stiffened opening can be chosen.
    ''' </summary>
    Private Sub GestionRaidAnnulaire()

        If InfoACB.lExpert Then
            opt_CellRaidie.Visible = True
            opt_CellRaidie.Enabled = True
        Else
            ' Local flag: the field lRaidi set during initialisation is not changed here.
            Dim lRaidi As Boolean = False
            Dim i As Integer = -1
            ' Stops at the first stiffened opening; with no openings the loop never runs and the
            ' option is hidden.
            While Not lRaidi And i < MyBeam.Ouvertures.Count - 1
                i += 1
                lRaidi = MyBeam.Ouvertures.Item(i).Remplissage = Cls_Ouverture.Enu_Remplissage.CELLULERAIDIE
            End While
            If lRaidi Then
                opt_CellRaidie.Visible = True
                opt_CellRaidie.Enabled = False
            Else
                opt_CellRaidie.Visible = False
            End If
        End If


    End Sub
    ''' <summary>
    ''' Releases the font and pen created in InitialisationFenetre.
    ''' </summary>
    Private Sub Frm_CellulesNew_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.FormClosed
        MyFont.Dispose()
        MyPen.Dispose()
    End Sub

    ''' <summary>
    ''' Validates and saves before going back, so edits survive the step back; a slab-type beam
    ''' returns to the Dalle window, any other beam to Decoupe.
    ''' </summary>
    Private Sub cmd_Precedent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Precedent.Click

        If ValideSaisie() Then
            TransfertSaisie()
            If tabPoutres(iPoutreEnCours).Type = Cls_Beam.Enu_TypeBeam.PoutreMixte Then
                iComWnd = Enu_Fenetre.Dalle
            Else
                iComWnd = Enu_Fenetre.Decoupe
            End If
            Me.Close()
        End If

    End Sub

    ''' <summary>
    ''' Leaves iComWnd at Annuler and transfers nothing, so MyBeam's edits are dropped.
    ''' </summary>
    Private Sub cmd_Annuler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Annuler.Click
        Me.Close()
    End Sub

    Private Sub cmd_Valider_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Valider.Click
        If ValideSaisie() Then
            TransfertSaisie()

            ' In the wizard the next step is MaintienLateral; standalone, Nulle ends the sequence.
            If lWizard Then iComWnd = Enu_Fenetre.MaintienLateral Else iComWnd = Enu_Fenetre.Nulle

            Me.Close()
        End If

    End Sub
    ''' <summary>
    ''' Writes ring values and fill states into the real beam, tracking whether anything differs so
    ''' that EstModifiee is called at most once.
    ''' </summary>
    Private Sub TransfertSaisie()

        Dim nuance As String
        Dim DifferentEP, DifferentW As Single
        Dim i, j As Integer

        Dim lDifferent As Boolean = False

        If lRaidi Then
            '---raidisseurs pour les ouvertures existantes
            DifferentW = CSng(TraiteReal(txt_Largeur.Text)) * kUnitLongueur(indUnitDimensions)
            If DifferentW <> tabPoutres(iPoutreEnCours).RingWidth Then lDifferent = True
            tabPoutres(iPoutreEnCours).RingWidth = DifferentW

            DifferentEP = CSng(TraiteReal(txt_Epaisseur.Text)) * kUnitLongueur(indUnitDimensions)
            If DifferentEP <> tabPoutres(iPoutreEnCours).RingEp Then lDifferent = True
            tabPoutres(iPoutreEnCours).RingEp = DifferentEP

            ' A new width or thickness is pushed to bRing and tRing of every opening, not only the
            ' stiffened ones.
            If lDifferent Then
                For i = 0 To tabPoutres(iPoutreEnCours).Ouvertures.Count - 1
                    tabPoutres(iPoutreEnCours).Ouvertures.Item(i).bRing = tabPoutres(iPoutreEnCours).RingWidth
                    tabPoutres(iPoutreEnCours).Ouvertures.Item(i).tRing = tabPoutres(iPoutreEnCours).RingEp
                Next i
            End If

            ' A changed grade sets lDifferent and is stored on the beam.
            nuance = cmb_Nuance.Text

            If tabPoutres(iPoutreEnCours).RingNuance <> nuance Then lDifferent = True
            tabPoutres(iPoutreEnCours).RingNuance = nuance

        End If
        '---Enleve le raidissage circulaire pour les ouvertures cochées
        For j = 0 To MyBeam.Ouvertures.Count - 1
            If MyBeam.Ouvertures.Item(j).Remplissage <> tabPoutres(iPoutreEnCours).Ouvertures.Item(j).Remplissage Then lDifferent = True
            tabPoutres(iPoutreEnCours).Ouvertures.Item(j).Remplissage = MyBeam.Ouvertures.Item(j).Remplissage
        Next j


        If lDifferent Then tabPoutres(iPoutreEnCours).EstModifiee()
    End Sub


    ''' <summary>
    ''' Returns False after showing an error or warning; ring checks run only when some opening is
    ''' stiffened, and the count check runs only if they passed.
    ''' </summary>
    Private Function ValideSaisie() As Boolean
        Dim Valide As Boolean
        Dim value As Double
        Dim lOK As Boolean = True
        Dim strerreur As String
        Dim EPLIMELC, LARGEUR As Double

        If lRaidi Then
            '---largeur de raiddissage
            GestionErreurTextBox(txt_Largeur, Err_Largeur, LMIN, True, LMAX, True, kUnitLongueur(indUnitDimensions), Valide, "wRing", BlocMessage("ERRVALEUR"), BlocMessage("ERRVALNUM"), BlocMessage("ERRVALHLIM"), tabUnitLongueur(indUnitDimensions), value)
            lOK = lOK And Valide

            ' Same check for thickness within [EPMIN, EPMAX]; the parsed thickness comes back in
            ' EPLIMELC for the slenderness rule.
            GestionErreurTextBox(txt_Epaisseur, Err_Epaisseur, EPMIN, True, EPMAX, True, kUnitLongueur(indUnitDimensions), Valide, "tRing", BlocMessage("ERRVALEUR"), BlocMessage("ERRVALNUM"), BlocMessage("ERRVALHLIM"), tabUnitLongueur(indUnitDimensions), EPLIMELC)
            lOK = lOK And Valide

            If lOK Then
                ' Width limit is 28 x epsilon x thickness; with epsilon 0.814 and thickness 10 it
                ' is about 228, so a width of 250 is rejected. The tiny factor lets a width
                ' exactly at the limit pass despite rounding.
                LARGEUR = 28 * EpsilonRing * EPLIMELC
                If value > LARGEUR * 1.0000000001 Then
                    lOK = False
                    ' The $ placeholder in the class-3 warning is replaced by the limit width,
                    ' formatted in the display unit.
                    strerreur = RemplaceDollar(strWarningRingClass3, GetStringInUnit(LARGEUR, Enu_TypeVariable.Dimension, 4, 3, True))
                    UserWarning(strerreur)
                End If
            End If

        End If

        If lOK And MyBeam.Ouvertures.Count > 0 Then
            Dim nMini As Integer
            Dim nReelle As Integer = MyBeam.NombreOuverturesNonRebouchees
            ' Required unfilled count is n minus the most that may be filled, but never below
            ' NombreOuverturesMini; with 10 openings, a ratio of 0.3 and a minimum of 2: Floor(3)
            ' = 3, 10 - 3 = 7, Max(2, 7) = 7.
            nMini = Max(LimitesACB.NombreOuverturesMini, MyBeam.Ouvertures.Count - CInt(Floor(LimitesACB.RatioOuverturesReboucheesMAXI * MyBeam.Ouvertures.Count)))
            If nReelle < nMini Then
                lOK = False
                Dim strMini As String = Format$(nMini, "0")
                ' Placeholders are filled in order: first the beam ID, then the required count.
                strerreur = RemplaceDollar(strMWarning, MyBeam.BeamID)
                strerreur = RemplaceDollar(strerreur, strMini)
                UserWarning(strerreur)
            End If
        End If

        Return lOK
    End Function

    ''' <summary>
    ''' DrawMain must run first because it sets MyParAff, which GestionSelectedCells uses for screen
    ''' positions.
    ''' </summary>
    Private Sub img_Main_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles img_Main.Paint
        DrawMain(e.Graphics, img_Main.ClientRectangle.Width, img_Main.ClientRectangle.Height)
        GestionSelectedCells(e.Graphics, img_Main.ClientRectangle.Height)
    End Sub
    ''' <summary>
    ''' Fits the beam's envelope into the full width and the SEPARATION share of the height, draws
    ''' the beam, then outlines the hovered opening and each selected one (last flag True).
    ''' </summary>
    Public Sub DrawMain(ByVal MyGr As Graphics, ByVal sWI As Single, ByVal sHI As Single)
        Dim xe, ye, we, he As Single

        MyBeam.ValeursEnveloppes(xe, we, ye, he, False)
        MyParAff = GetParametresAffichage(xe, ye, we - xe, he - ye, sWI, SEPARATION * sHI)
        MyBeam.FilledDrawBasic(MyGr, sHI, sWI, MyParAff, False, True, True, False, False, False, True, 0)

        If iCellMouseMove > -1 Then
            ' Index + 1 is passed so openings are numbered from 1 on screen.
            DrawOuvertureSouris(MyGr, lCourbe, MyBeam.Ouvertures.Item(iCellMouseMove), iCellMouseMove + 1, MyBeam.RingEp, False, MyFont, MyParAff)
        End If

        Dim i As Integer
        For i = 0 To SelectedCells.Count - 1
            Dim j As Integer = SelectedCells.Item(i)
            DrawOuvertureSouris(MyGr, lCourbe, MyBeam.Ouvertures.Item(j), j + 1, MyBeam.RingEp, True, MyFont, MyParAff)
        Next i

    End Sub
    ''' <summary>
    ''' Shows the definition group only when openings are selected. It draws leader lines from the
    ''' lowest-index selected opening down to the group (with a bar and ticks for several), moves
    ''' the group boxes so they do not overlap, and syncs the radio buttons with the selection's
    ''' common state.
    ''' </summary>
    Public Sub GestionSelectedCells(ByVal MyGr As Graphics, ByVal sHI As Single)

        grp_Definition.Visible = SelectedCells.Count > 0

        If SelectedCells.Count > 0 Then
            Dim i0 As Integer = SelectedCells.Item(0)
            For i As Integer = 1 To SelectedCells.Count - 1
                i0 = Min(i0, SelectedCells.Item(i))
            Next i
            Dim i1 As Integer = i0
            If SelectedCells.Count > 1 Then
                For i As Integer = 0 To SelectedCells.Count - 1
                    i1 = Max(i1, SelectedCells.Item(i))
                Next i
            End If

            Dim SX0, SX1, SY, SY1 As Single

            ' On a curved beam xPos is an angle: the opening lies at RayCourbe x sin(angle)
            ' across, and RayCourbe x cos(angle) - HMembInfOri up.
            If lCourbe Then
                SX0 = xEcran(MyParAff, MyBeam.RayCourbe * Sin(MyBeam.Ouvertures.Item(i0).xPos))
                SY = yEcran(MyParAff, MyBeam.RayCourbe * Cos(MyBeam.Ouvertures.Item(i0).xPos) - MyBeam.HMembInfOri)
            Else
                SX0 = xEcran(MyParAff, MyBeam.Ouvertures.Item(i0).xPos)
                SY = yEcran(MyParAff, 0)
            End If

            MyGr.DrawLine(MyPen, SX0, SY, SX0, grp_Definition.Top)

            If i1 > i0 Then
                ' Horizontal bar height, a fixed fraction of the picture height from SEPARATION
                ' and RAPPORTCADRE, so it sits below the drawn beam.
                SY1 = sHI * SEPARATION * (1 - (1 - ConstantesDessin3D.RAPPORTCADRE) / 2)
                If lCourbe Then
                    SX1 = xEcran(MyParAff, MyBeam.RayCourbe * Sin(MyBeam.Ouvertures.Item(i1).xPos))
                Else
                    SX1 = xEcran(MyParAff, MyBeam.Ouvertures.Item(i1).xPos)
                End If
                MyGr.DrawLine(MyPen, SX0, SY1, SX1, SY1)

                ' One vertical tick from each other selected opening up to the bar.
                For i As Integer = 0 To SelectedCells.Count - 1
                    If SelectedCells.Item(i) <> i0 Then
                        If lCourbe Then
                            SX1 = xEcran(MyParAff, MyBeam.RayCourbe * Sin(MyBeam.Ouvertures.Item(SelectedCells.Item(i)).xPos))
                        Else
                            SX1 = xEcran(MyParAff, MyBeam.Ouvertures.Item(SelectedCells.Item(i)).xPos)
                        End If
                        MyGr.DrawLine(MyPen, SX1, SY, SX1, SY1)
                    End If
                Next i
            End If

            ' Places the definition group under the first opening but clamps it inside grp_Main;
            ' with widths 929 and 219 and BORDURE 10 its left edge never exceeds 700.
            Dim WX As Integer = Min(SX0, grp_Main.Width - grp_Definition.Width - BORDURE)
            grp_Definition.Left = WX

            ' With a 329-wide ring group the threshold is 929 - 329 - 20 - 219 = 361; past it, the
            ' ring group moves to the left edge to avoid overlap.
            If WX > grp_Main.Width - grp_Raidisseur.Width - 20 - grp_Definition.Width Then
                grp_Raidisseur.Left = 10
            Else
                grp_Raidisseur.Left = grp_Main.Width - grp_Raidisseur.Width - BORDURE
            End If


            Dim lSame As Boolean
            Dim lelc0 As Integer
            lSame = True
            lelc0 = MyBeam.Ouvertures.Item(SelectedCells.Item(0)).Remplissage

            For i As Integer = 1 To SelectedCells.Count - 1
                If MyBeam.Ouvertures.Item(SelectedCells.Item(i)).Remplissage <> lelc0 Then lSame = False
            Next i

            ' Checks the option matching a shared state; a mixed selection leaves all three
            ' unchecked.
            If lSame Then
                Select Case lelc0
                    Case Cls_Ouverture.Enu_Remplissage.CELLULEFERMEE
                        opt_CellRebouchee.Checked = True
                    Case Cls_Ouverture.Enu_Remplissage.CELLULEOUVERTE
                        opt_CellNormale.Checked = True
                    Case Cls_Ouverture.Enu_Remplissage.CELLULERAIDIE
                        opt_CellRaidie.Checked = True
                End Select
            Else
                opt_CellNormale.Checked = False
                opt_CellRaidie.Checked = False
                opt_CellRebouchee.Checked = False
            End If
        Else
            grp_Raidisseur.Left = grp_Main.Width - grp_Raidisseur.Width - BORDURE
        End If

    End Sub

    ''' <summary>
    ''' Repaints only when the hovered opening changes, not on every pixel of movement.
    ''' </summary>
    Private Sub img_Main_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles img_Main.MouseMove

        xSouris = e.X
        ySouris = e.Y

        WhereIsTheMouse()

        If iCellMouseMove <> iCellMouseMovePrev Then
            img_Main.Invalidate()
            iCellMouseMovePrev = iCellMouseMove
        End If


        If iCellMouseMove >= 0 Then
            img_Main.Cursor = Cursors.Hand
        Else
            img_Main.Cursor = Cursors.Default
        End If

    End Sub

    ''' <summary>
    ''' Converts the cursor to beam coordinates with the scale from the last paint and takes the
    ''' first opening whose disc contains it; any exception leaves iCellMouseMove unchanged.
    ''' </summary>
    Private Sub WhereIsTheMouse()

        If lBuild Then Exit Sub

        xReel = xUnivers(MyParAff, xSouris)
        yReel = yUnivers(MyParAff, ySouris)
        Dim Indice As Integer = -1

        Dim IsFound As Boolean = False
        Try
            While Indice < MyBeam.Ouvertures.Count - 1 And Not IsFound
                Indice += 1
                IsFound = IsSurOuverture(Indice, xReel, yReel)
            End While
            If IsFound Then
                iCellMouseMove = Indice
            Else
                iCellMouseMove = -1
            End If

        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Compares squared distances to avoid a square root: D = 400 gives 40000, and a point offset
    ''' (150, 100) gives 32500, so it is inside. On a curved beam yPos is the radius and xPos the
    ''' angle.
    ''' </summary>
    Private Function IsSurOuverture(ByVal Indice As Integer, ByVal xReel As Single, ByVal yReel As Single) As Boolean
        Dim distance As Double
        If lCourbe Then

            distance = (xReel - MyBeam.Ouvertures.Item(Indice).yPos * Sin(MyBeam.Ouvertures.Item(Indice).xPos)) ^ 2 + _
                (yReel - MyBeam.Ouvertures.Item(Indice).yPos * Cos(MyBeam.Ouvertures.Item(Indice).xPos)) ^ 2

        Else
            distance = (xReel - MyBeam.Ouvertures.Item(Indice).xPos) ^ 2 + _
                (yReel - MyBeam.Ouvertures.Item(Indice).yPos) ^ 2

        End If

        Dim lOK As Boolean = (distance <= (MyBeam.Ouvertures.Item(Indice).Diametre ^ 2 / 4))

        Return lOK
    End Function

    ''' <summary>
    ''' Ctrl toggles an opening in or out of the selection; a plain click makes it the only
    ''' selection (no repaint if it already is); clicking off any opening clears the selection.
    ''' </summary>
    Private Sub img_Main_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles img_Main.MouseClick

        If iCellMouseMove > -1 Then
            If My.Computer.Keyboard.CtrlKeyDown Then
                If SelectedCells.Contains(iCellMouseMove) Then
                    SelectedCells.Remove(iCellMouseMove)
                Else
                    SelectedCells.Add(iCellMouseMove)
                End If
                img_Main.Invalidate()
            Else
                If Not SelectedCells.Contains(iCellMouseMove) Or SelectedCells.Count > 1 Then
                    SelectedCells.Clear()
                    SelectedCells.Add(iCellMouseMove)
                    img_Main.Invalidate()
                End If
            End If
        Else
            SelectedCells.Clear()
            img_Main.Invalidate()
        End If

    End Sub

    ''' <summary>
    ''' Applies the state to every selected opening of the working copy, then re-evaluates the ring
    ''' group, since stiffened openings require ring inputs.
    ''' </summary>
    Private Sub opt_CellNormale_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles opt_CellNormale.CheckedChanged
        'met l'état des cellules en vide
        If Not opt_CellNormale.Checked Then Exit Sub

        Dim i As Integer
        For i = 0 To SelectedCells.Count - 1
            MyBeam.Ouvertures.Item(SelectedCells.Item(i)).Remplissage = Cls_Ouverture.Enu_Remplissage.CELLULEOUVERTE
        Next i
        MAJ_GRPRaidissage()
        img_Main.Invalidate()
    End Sub
    Private Sub opt_CellRebouchee_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles opt_CellRebouchee.CheckedChanged
        If Not opt_CellRebouchee.Checked Then Exit Sub
        Dim i As Integer
        For i = 0 To SelectedCells.Count - 1
            MyBeam.Ouvertures.Item(SelectedCells.Item(i)).Remplissage = Cls_Ouverture.Enu_Remplissage.CELLULEFERMEE
        Next i
        MAJ_GRPRaidissage()
        img_Main.Invalidate()
    End Sub

    Private Sub opt_CellRaidie_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles opt_CellRaidie.CheckedChanged
        If Not opt_CellRaidie.Checked Then Exit Sub
        Dim i As Integer
        For i = 0 To SelectedCells.Count - 1
            MyBeam.Ouvertures.Item(SelectedCells.Item(i)).Remplissage = Cls_Ouverture.Enu_Remplissage.CELLULERAIDIE
        Next i
        MAJ_GRPRaidissage()
        img_Main.Invalidate()
    End Sub
    ''' <summary>
    ''' Also switches ring validation and transfer on or off, because both read lRaidi.
    ''' </summary>
    Private Sub MAJ_GRPRaidissage()
        lRaidi = MyBeam.HasStiffenedOpenings
        grp_Raidisseur.Visible = lRaidi
    End Sub

    ''' <summary>
    ''' Live check: limits are converted to display units. A valid width is stored in MyBeam in
    ''' internal units and redrawn; an invalid one only turns the text red.
    ''' </summary>
    Private Sub txt_Largeur_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_Largeur.TextChanged
        ''' verifie lalargeur
        If lBuild Then Exit Sub
        Dim ValIn As Double
        Dim iErr As Integer = ValideSaisieTextBox(txt_Largeur, True, LMIN / kUnitLongueur(indUnitDimensions), True, LMAX / kUnitLongueur(indUnitDimensions), ValIn)
        If iErr <> 0 Then
            txt_Largeur.ForeColor = ColorError.Couleur
        Else
            txt_Largeur.ForeColor = ColorOK.Couleur
            MyBeam.RingWidth = ValIn * kUnitLongueur(indUnitDimensions)
            img_Main.Invalidate()
        End If
        ' Clears any icon left by a failed ValideSaisie as soon as the user edits the box.
        Err_Largeur.SetError(txt_Largeur, "") 'vide l'erreur
    End Sub

    ''' <summary>
    ''' Same live check for thickness; the drawing uses MyBeam.RingEp when outlining openings.
    ''' </summary>
    Private Sub txt_Epaisseur_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_Epaisseur.TextChanged
        ''' verifie l'epaisseur
        If lBuild Then Exit Sub
        Dim ValIn As Double
        Dim iErr As Integer = ValideSaisieTextBox(txt_Epaisseur, True, EPMIN / kUnitLongueur(indUnitDimensions), True, EPMAX / kUnitLongueur(indUnitDimensions), ValIn)
        If iErr <> 0 Then
            txt_Epaisseur.ForeColor = ColorError.Couleur
        Else
            txt_Epaisseur.ForeColor = ColorOK.Couleur
            MyBeam.RingEp = ValIn * kUnitLongueur(indUnitDimensions)
            img_Main.Invalidate()
        End If

        Err_Epaisseur.SetError(txt_Epaisseur, "") 'vide l'erreur
    End Sub

    ''' <summary>
    ''' Late-bound call on the Object sender, shared by both text boxes, so that typing replaces the
    ''' whole value.
    ''' </summary>
    Private Sub GestionEnterTextBox(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_Epaisseur.Enter, txt_Largeur.Enter
        sender.selectall()
    End Sub
End Class
