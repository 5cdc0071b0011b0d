Partial Public Class Frm_SectionsNew
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Smallest accepted flange or web thickness, in the sections' stored length unit.
    ''' GestionEpChanged divides it by kUnitLongueur(indUnitDimensions) to get the lower bound for
    ''' the typed value.
    ''' </summary>
    Private Const EPMINI As Double = 0.002
    ''' <summary>
    ''' Tolerance for the curvature test: a required minimum radius is incompatible only when it
    ''' exceeds RCourbure by more than this. With RCourbure 12, a RayonMin of 12.00005 still passes
    ''' and 12.0002 does not.
    ''' </summary>
    Private Const EPSRAYON As Double = 0.0001

    ''' <summary>
    ''' Shared by both profile grids. It reads column 0 of the selected row as the profile label,
    ''' reloads that section from its catalogue range, refreshes its text boxes and HiStar controls,
    ''' then recomputes the opening ranges.
    ''' </summary>
    Private Sub GestionProfileChanged(sender As System.Object, e As System.EventArgs) Handles Grid_ProfilesSup.SelectionChanged, Grid_ProfilesInf.SelectionChanged

        ' Mono raises SelectionChanged while the form disposes its grids: nothing to show then.
        If Me.Disposing Then Exit Sub
        If lBuild = True Then Exit Sub
        ' Mono raises SelectionChanged in mid-click with nothing selected; the clicked row follows.
        If sender.SelectedCells.Count = 0 Then Exit Sub

        ' This local hides the field of the same name, so the catalogue calls in this method
        ' receive the local, not the form-wide setting.
        Dim lAutorisePRS As Boolean
        Dim iColumn, iRow, iRowToValid As Integer
        Dim lSup As Boolean

        'récupération de la ligne sélectionnée
        iColumn = sender.SelectedCells(0).ColumnIndex
        ' sender is used late-bound, and only the first selected cell's row is used.
        iRow = sender.SelectedCells(0).RowIndex
        iRowToValid = iRow
        lSup = False

        Select Case sender.name
            Case Grid_ProfilesSup.Name
                lSup = True
                MySectionSup.Etiquette = Grid_ProfilesSup.Item(0, iRowToValid).Value.ToString
                MySectionSup.TransfertFromCatalogue(MySectionSup.Gamme, MySectionSup.Etiquette, lAutorisePRS)
                MAJ_PostSelection(True)
                ' The selected grade row index decides whether HiStar can be enabled, since
                ' MAJ_NuancesSup allows it only from row 2 on.
                MAJ_NuancesSup(Grid_NuancesSup.SelectedRows(0).Index)

                ' Selecting the same row in the lower grid raises its SelectionChanged, which
                ' re-enters this method through the lower case while lBuild is False. The lower
                ' section is then loaded again below from the upper label, so both sides hold the
                ' same profile.
                If lSymetric = True Then
                    'ON SELECTIONNE LA MEME LIGNE DU PROFILE INFERIEUR
                    Me.Grid_ProfilesInf.Item(0, iRowToValid).Selected = True
                    Me.Grid_ProfilesInf.FirstDisplayedScrollingRowIndex = Me.Grid_ProfilesSup.FirstDisplayedScrollingRowIndex

                    'ON TRANSF2RE LE N ET RENSEIGNE LES DONNEES TECHNIQUES
                    Me.MySectionInf.Etiquette = MySectionSup.Etiquette
                    Me.MySectionInf.TransfertFromCatalogue(Me.MySectionInf.Gamme, Me.MySectionInf.Etiquette, lAutorisePRS)
                End If

            Case Grid_ProfilesInf.Name
                lSup = False
                MySectionInf.Etiquette = Grid_ProfilesInf.Item(0, iRowToValid).Value.ToString()
                MySectionInf.TransfertFromCatalogue(MySectionInf.Gamme, MySectionInf.Etiquette, lAutorisePRS)
                MAJ_PostSelection(False)
                MAJ_NuancesInf()
        End Select

        img_Section.Invalidate()

        ' Choosing row 4 in the upper grid with lSymetric True runs this method twice: the upper
        ' pass, plus a nested lower pass. Only the upper pass reaches MAJ_DonneesFinales, after
        ' both sections hold row 4.
        If lSymetric = False Or lSup = True Then MAJ_DonneesFinales()

    End Sub

    ''' <summary>
    ''' For the upper grade grid, column 0 of the clicked row becomes the grade name, and the HiStar
    ''' controls are re-evaluated for that row.
    ''' </summary>
    Private Sub Grid_NuancesSup_SelectionChanged(sender As System.Object, e As System.EventArgs) Handles Grid_NuancesSup.SelectionChanged

        ' Mono raises SelectionChanged while the form disposes its grids: nothing to show then.
        If Me.Disposing Then Exit Sub
        If lBuild = True Then Exit Sub
        ' Mono raises SelectionChanged in mid-click with nothing selected; the clicked row follows.
        If sender.SelectedCells.Count = 0 Then Exit Sub

        Dim iRow As Integer
        iRow = sender.selectedcells(0).RowIndex

        MySectionSup.Acier.Nuance = Grid_NuancesSup.Item(0, iRow).Value.ToString
        MAJ_NuancesSup(iRow)

        If lSymetric = True Then
            ' lBuild is raised so that selecting the lower grade row does not run the lower
            ' handler and its recalculation; the lower side is updated by hand instead. It is then
            ' reset to False, not to any earlier value.
            lBuild = True
            MySectionInf.Acier.Nuance = MySectionSup.Acier.Nuance
            Grid_NuancesInf.Item(0, iRow).Selected = True
            MAJ_NuancesInf()
            lBuild = False
        End If

        ' Setting the combo index raises cmb_NuanceSup_SelectedIndexChanged, which sets the grade
        ' from the combo text. The combo items must therefore be in the same order as the grid
        ' rows.
        If lAutorisePRS = True Then Me.cmb_NuanceSup.SelectedIndex = iRow

        img_Section.Invalidate()
        MAJ_DonneesFinales()

    End Sub

    ''' <summary>
    ''' Handler for the lower grade grid; unlike the upper handler it mirrors nothing to the other
    ''' section.
    ''' </summary>
    Private Sub Grid_NuancesInf_SelectionChanged(sender As System.Object, e As System.EventArgs) Handles Grid_NuancesInf.SelectionChanged

        If lBuild = True Then Exit Sub
        ' Mono raises SelectionChanged in mid-click with nothing selected; the clicked row follows.
        If sender.SelectedCells.Count = 0 Then Exit Sub

        Dim iRow As Integer
        iRow = sender.selectedcells(0).RowIndex

        MySectionInf.Acier.Nuance = Grid_NuancesInf.Item(0, iRow).Value.ToString()

        MAJ_NuancesInf()
        If lAutorisePRS = True Then Me.cmb_NuanceInf.SelectedIndex = iRow

        img_Section.Invalidate()
        If lBuild = False Then MAJ_DonneesFinales()

    End Sub

    ''' <summary>
    ''' When a grade is picked from the list, the combo is enabled, the custom HiStar box is offered
    ''' only for S355 and S460, and the strength boxes use the unselected colour. Otherwise all
    ''' three are locked and the strength boxes show the selected colour.
    ''' </summary>
    Public Sub MAJ_CustomAcierSup()

        'AFFECTATION DES PROPRIETES DE LA MUANCE A LA SECTION
        If lNuanceSup = True Then
            cmb_NuanceSup.Enabled = True
            chk_HistarCustomSup.Enabled = (MySectionSup.Acier.Nuance = "S355") Or (MySectionSup.Acier.Nuance = "S460")
            txt_FyFS.ForeColor = ColorUnSelected
            txt_FuFS.ForeColor = ColorUnSelected
        Else
            cmb_NuanceSup.Enabled = False
            chk_HistarCustomSup.Enabled = False
            txt_FyFS.ForeColor = ColorSelected
            txt_FuFS.ForeColor = ColorSelected
        End If

    End Sub

    ''' <summary>
    ''' Same rule as MAJ_CustomAcierSup, applied to the lower section's controls.
    ''' </summary>
    Public Sub MAJ_CustomAcierInf()

        If lNuanceInf = True Then
            cmb_NuanceInf.Enabled = True
            chk_HiStarCustomInf.Enabled = (MySectionInf.Acier.Nuance = "S355") Or (MySectionInf.Acier.Nuance = "S460")
            txt_FyFI.ForeColor = ColorUnSelected
            txt_FuFI.ForeColor = ColorUnSelected
        Else
            cmb_NuanceInf.Enabled = False
            chk_HiStarCustomInf.Enabled = False
            txt_FyFI.ForeColor = ColorSelected
            txt_FuFI.ForeColor = ColorSelected
        End If

    End Sub

    ''' <summary>
    ''' Copies the freshly loaded catalogue dimensions into the upper or lower text boxes. It also
    ''' shows the HiStar availability column only when the section's IndHI is 1.
    ''' </summary>
    Public Sub MAJ_PostSelection(ByVal lSup As Boolean)

        Dim lBuildInit As Boolean
        'Sauvegarde état de construction
        lBuildInit = lBuild
        ' Setting the Text properties below would otherwise raise the Gestion*Changed handlers,
        ' each revalidating and rerunning MAJ_DonneesFinales. The previous value is restored at
        ' the end rather than forced to False, so a caller that is already building keeps its
        ' guard.
        lBuild = True

        If lSup = True Then

            If lAutorisePRS Then
                Me.txt_HtS.Text = GetStringNoUnit(MySectionSup.Ht, Enu_TypeVariable.Dimension)
                Me.txt_BfS.Text = GetStringNoUnit(MySectionSup.Bf, Enu_TypeVariable.Dimension)
                Me.txt_TfS.Text = GetStringNoUnit(MySectionSup.Tf, Enu_TypeVariable.Dimension)
                Me.txt_TwS.Text = GetStringNoUnit(MySectionSup.Tw, Enu_TypeVariable.Dimension)
                Me.txt_RcS.Text = GetStringNoUnit(MySectionSup.Rc, Enu_TypeVariable.Dimension)
            End If

            Col_DisHISTARSup.Visible = (MySectionSup.IndHI = 1)
        Else
            If lAutorisePRS Then
                Me.txt_HtI.Text = GetStringNoUnit(MySectionInf.Ht, Enu_TypeVariable.Dimension)
                Me.txt_BfI.Text = GetStringNoUnit(MySectionInf.Bf, Enu_TypeVariable.Dimension)
                Me.txt_TfI.Text = GetStringNoUnit(MySectionInf.Tf, Enu_TypeVariable.Dimension)
                Me.txt_TwI.Text = GetStringNoUnit(MySectionInf.Tw, Enu_TypeVariable.Dimension)
                Me.txt_RcI.Text = GetStringNoUnit(MySectionInf.Rc, Enu_TypeVariable.Dimension)
            End If
            Col_DisHISTARInf.Visible = (MySectionInf.IndHI = 1)
        End If

        'Remise état initial de construction
        lBuild = lBuildInit
    End Sub

    ''' <summary>
    ''' Two cases. A user-defined section only offers the custom HiStar box for S355 or S460. A
    ''' catalogue section needs S355 or S460, IndHI equal to 1 and a grade row above 1; for example,
    ''' S355 at row 1 shows the availability label but leaves the box disabled. Any failing case
    ''' clears lHiStar and unchecks the box.
    ''' </summary>
    Public Sub MAJ_NuancesSup(iNuance As Integer)


        'MODIFICATION DES PROPRIETES HISTAR
        If MySectionSup.lUser = True Then
            If (MySectionSup.Acier.Nuance = "S355") Or (MySectionSup.Acier.Nuance = "S460") Then
                chk_HistarCustomSup.Enabled = True
            Else
                chk_HistarCustomSup.Enabled = False
                ' Unchecking raises chk_HistarCustomSup_CheckedChanged, which also clears lHiStar
                ' on the section when lBuild is False.
                chk_HistarCustomSup.Checked = False
            End If
        Else
            If ((MySectionSup.Acier.Nuance = "S355") Or (MySectionSup.Acier.Nuance = "S460")) And MySectionSup.IndHI = 1 Then

                etq_HiDispoSup.Visible = True
                chk_HiStarSup.Enabled = (iNuance > 1)
                chk_HistarCustomSup.Enabled = chk_HiStarSup.Enabled
            Else
                etq_HiDispoSup.Visible = False
                chk_HiStarSup.Enabled = False
                MySectionSup.Acier.lHiStar = False
                chk_HistarCustomSup.Enabled = False
                chk_HiStarSup.Checked = False
            End If
        End If


    End Sub

    ''' <summary>
    ''' Same rules as MAJ_NuancesSup, but the row index is read from the lower grade grid's selected
    ''' row rather than passed in. A call from the lower combo box therefore still tests the grid's
    ''' row, not the combo index.
    ''' </summary>
    Public Sub MAJ_NuancesInf()

        'MODIFICATION DES PROPRIETES HISTAR
        If MySectionInf.lUser = True Then
            If (MySectionInf.Acier.Nuance = "S355") Or (MySectionInf.Acier.Nuance = "S460") Then
                chk_HiStarCustomInf.Enabled = True
            Else
                chk_HiStarCustomInf.Enabled = False
                chk_HiStarCustomInf.Checked = False
            End If
        Else
            If ((MySectionInf.Acier.Nuance = "S355") Or (MySectionInf.Acier.Nuance = "S460")) And MySectionInf.IndHI = 1 Then
                etq_HiDispoInf.Visible = True
                chk_HiStarInf.Enabled = (Grid_NuancesInf.SelectedRows(0).Index > 1)
                chk_HiStarCustomInf.Enabled = chk_HiStarInf.Enabled
            Else
                etq_HiDispoInf.Visible = False
                chk_HiStarInf.Enabled = False
                MySectionInf.Acier.lHiStar = False
                chk_HiStarInf.Checked = False
                chk_HiStarCustomInf.Enabled = False
            End If
        End If


    End Sub

    ''' <summary>
    ''' Computes and displays the feasible opening diameter and height ranges, and for a curved beam
    ''' the required minimum radius, from both sections and the current beam in tabPoutres.
    ''' </summary>
    Public Sub MAJ_DonneesFinales()

        Dim DiamTemp As Double
        Dim DiamMax As Double
        Dim HauteurMin As Double
        Dim HauteurMax As Double

        Dim strTempo As String

        If lSmartBeam = True Then
            ' The smart beam path uses a fixed minimum diameter and leaves the height and radius
            ' labels untouched.
            DiamTemp = Mod_Declarations.DIAMETREMINI
            DiamMax = MySectionSup.DiametreMaxiSmartBeam()

            strTempo = RemplaceDollar(strValDia, GetString(DiamTemp, Enu_TypeVariable.Dimension))
            strTempo = RemplaceDollar(strTempo, GetString(DiamMax, Enu_TypeVariable.Dimension))
            Me.etq_DiametreFinal.Text = strTempo

        Else

            Dim lEnveloppe As Boolean

            lEnveloppe = False
            ' Beam types 2 and 3 mark their results as approximate with strEnviron.
            If tabPoutres(iPoutreEnCours).Type = 3 Or tabPoutres(iPoutreEnCours).Type = 2 Then lEnveloppe = True

            ' Only types 1 to 5 run the envelope. For any other type, or when the curvature check
            ' fails, the four Double locals keep their default 0 and the labels show zero bounds.
            Select Case tabPoutres(iPoutreEnCours).Type
                Case 1, 2, 3, 4, 5

                    Dim LTEMP As Boolean
                    LTEMP = Me.chk_Test.Checked

                    Dim lBuildPoss As Boolean

                    lBuildPoss = True

                    'AJUSTEMENT RAYON DE COURBURE SI NECESSAIRE
                    Dim PorteeHEnv As Double

                    ' For a curved beam the span is the curvature radius times the beam angle;
                    ' radius 20 and angle 0.5 give 10. Straight beams use PorteeH.
                    If lCourbe Then
                        PorteeHEnv = tabPoutres(iPoutreEnCours).RayCourbe * tabPoutres(iPoutreEnCours).AnglePoutreCourbe
                    Else
                        PorteeHEnv = tabPoutres(iPoutreEnCours).PorteeH
                    End If

                    Dim FyMax As Double
                    Dim FyMin As Double
                    Dim KEP As Double
                    Dim KSUP As Double
                    Dim KINF As Double


                    FyMax = Me.MySectionSup.LimiteFy(False)
                    FyMin = Me.MySectionInf.LimiteFy(False)
                    ' KEP is the square root of 235 over the larger of the two yield limits; with
                    ' 235 and 355 it is sqrt(235 / 355) ≈ 0.814. FyMin holds the lower section's
                    ' limit whatever its size, and it is the value the envelope calls receive.
                    KEP = Math.Sqrt(235 / Math.Max(FyMax, FyMin))
                    KSUP = Me.MySectionSup.ParametreDecoupeK
                    KINF = Me.MySectionInf.ParametreDecoupeK

                    'EXECUTION DU CALCUL ENVELOPPE
                    Dim lModeCalcul As Boolean

                    ' True when SontProfilsIndentiques reports the two sections as matching;
                    ' passed as the calculation mode of the diameter and height envelopes.
                    lModeCalcul = SontProfilsIndentiques(MySectionSup, MySectionInf, False)

                    If lCourbe Then 'ajustement si la courbure n'est pas respectée

                        ' The bar is made visible only for curved beams, with three steps: radius,
                        ' diameter, height.
                        Me.pgb_MAJ.Maximum = 3
                        Me.pgb_MAJ.Value = 0

                        Me.pgb_MAJ.Visible = True

                        Mod_SolutionsDecoupeHConstante.EnveloppeRayonCourbure(PorteeHEnv, MySectionSup, KEP, KSUP, FyMin, False, 0, False, 0, Enu_DefinitionEspacement.Alpha, False, 0, 1, RayonMin)

                        ' If the beam's radius is tighter than the required minimum, the diameter
                        ' and height envelopes are skipped. For example, RayonMin 12.5 against
                        ' RCourbure 12 fails because 12.5 > 12.0001.
                        If RayonMin > RCourbure + EPSRAYON Then
                            lBuildPoss = False
                        End If

                        Me.pgb_MAJ.Value = 1

                    End If

                    If lBuildPoss Then
                        ' Receives DiamMax before DiamTemp, and the height call receives
                        ' HauteurMax before HauteurMin. The labels below print the second of each
                        ' pair first, as the lower bound.
                        Mod_SolutionsDecoupeHConstante.EnveloppeDiametre(PorteeHEnv, lModeCalcul, MySectionSup, MySectionInf, False, 0, False, 0, Enu_DefinitionEspacement.Spacing, KEP, KSUP, KINF, lCourbe, RCourbure, FyMin, 1, DiamMax, DiamTemp)
                        Me.pgb_MAJ.Value = 2
                        Mod_SolutionsDecoupeHConstante.EnveloppeHauteur(PorteeHEnv, lModeCalcul, MySectionSup, MySectionInf, False, 0, False, 0, Enu_DefinitionEspacement.Spacing, KEP, KSUP, KINF, lCourbe, RCourbure, FyMin, 1, HauteurMax, HauteurMin)
                        Me.pgb_MAJ.Value = 3
                    End If

            End Select

            strTempo = RemplaceDollar(strValDia, GetString(DiamTemp, Enu_TypeVariable.Dimension))
            strTempo = RemplaceDollar(strTempo, GetString(DiamMax, Enu_TypeVariable.Dimension))

            If lEnveloppe Then strTempo = strTempo & strEnviron

            Me.etq_DiametreFinal.Text = strTempo

            strTempo = RemplaceDollar(strValHauteur, GetString(HauteurMin, Enu_TypeVariable.Dimension))
            strTempo = RemplaceDollar(strTempo, GetString(HauteurMax, Enu_TypeVariable.Dimension))

            If lEnveloppe Then strTempo = strTempo & strEnviron

            Me.etq_HauteurFinale.Text = strTempo

            If lCourbe Then
                strTempo = RemplaceDollar(strValRayon, GetStringInUnit(RayonMin, Enu_TypeVariable.Longueur, 4, 3, True))
                ' Incompatible curvature turns the radius label to ColorANoter and appends the
                ' beam's own radius through strNoCompatible. It also hides the diameter and height
                ' labels, whose values were not computed.
                If RayonMin > RCourbure + EPSRAYON Then
                    Me.etq_RayonFinal.ForeColor = ColorANoter
                    strTempo = strTempo & " " & RemplaceDollar(strNoCompatible, GetStringInUnit(RCourbure, Enu_TypeVariable.Longueur, 4, 3, True))
                    Me.etq_HauteurFinale.Visible = False
                    Me.etq_DiametreFinal.Visible = False
                Else
                    Me.etq_RayonFinal.ForeColor = ColorFinal
                    Me.etq_HauteurFinale.Visible = True
                    Me.etq_DiametreFinal.Visible = True
                End If
                Me.etq_RayonFinal.Text = strTempo
            End If

        End If

        ' Hidden on every path, including the smart beam path where it was never shown.
        pgb_MAJ.Visible = False

    End Sub

    ''' <summary>
    ''' Entering a strength box switches the upper section to the imposed-yield option.
    ''' </summary>
    Private Sub EnterCaracteristiquesSup(sender As System.Object, e As System.EventArgs) Handles txt_FyFS.Enter, txt_FuFS.Enter
        opt_FyImpoSup.Checked = True
    End Sub

    Private Sub EnterCaracteristiquesInf(sender As System.Object, e As System.EventArgs) Handles txt_FyFI.Enter, txt_FuFI.Enter
        opt_FyImpoInf.Checked = True
    End Sub

    ''' <summary>
    ''' Not guarded by lBuild. Indices 0 and 1 cannot carry HiStar, matching the row rule in
    ''' MAJ_NuancesSup. In symmetric mode, setting the lower combo index also raises the lower combo
    ''' handler. Only the drawing is refreshed here; when the change comes from Grid_NuancesSup,
    ''' that handler recalculates afterwards.
    ''' </summary>
    Private Sub cmb_NuanceSup_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmb_NuanceSup.SelectedIndexChanged

        MySectionSup.Acier.Nuance = cmb_NuanceSup.Text
        If lSymetric Then
            MySectionInf.Acier.Nuance = cmb_NuanceSup.Text
            cmb_NuanceInf.SelectedIndex = cmb_NuanceSup.SelectedIndex
        End If

        If cmb_NuanceSup.SelectedIndex <= 1 Then
            MySectionSup.Acier.lHiStar = False
            If lSymetric Then MySectionInf.Acier.lHiStar = False
        End If

        MAJ_NuancesSup(cmb_NuanceSup.SelectedIndex)

        img_Section.Invalidate()

    End Sub

    Private Sub cmb_NuanceInf_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmb_NuanceInf.SelectedIndexChanged

        MySectionInf.Acier.Nuance = cmb_NuanceInf.Text
        If cmb_NuanceInf.SelectedIndex <= 1 Then MySectionInf.Acier.lHiStar = False
        MAJ_NuancesInf()

        img_Section.Invalidate()

    End Sub

    ''' <summary>
    ''' Ignored while lBuild is True, so checks set during a rebuild do not change the section. In
    ''' symmetric mode the flag is copied to the lower section.
    ''' </summary>
    Private Sub chk_HistarCustomSup_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_HistarCustomSup.CheckedChanged

        If lBuild = False Then
            MySectionSup.Acier.lHiStar = chk_HistarCustomSup.Checked
            If lSymetric Then MySectionInf.Acier.lHiStar = chk_HistarCustomSup.Checked
            img_Section.Invalidate()
        End If


    End Sub

    ''' <summary>
    ''' Has no lBuild guard, so unchecking this box from MAJ_NuancesInf also clears the lower
    ''' section's lHiStar.
    ''' </summary>
    Private Sub chk_HistarCustomInf_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_HiStarCustomInf.CheckedChanged

        MySectionInf.Acier.lHiStar = chk_HiStarCustomInf.Checked
        img_Section.Invalidate()

    End Sub

    ''' <summary>
    ''' Validates a typed total height against bounds of 0.05 and 2 stored units, converted to
    ''' display units by dividing by kUnitLongueur(indUnitDimensions). It then stores the value
    ''' multiplied back by the same factor; with a factor of 0.001 the accepted range is 50 to 2000
    ''' typed units.
    ''' </summary>
    Private Sub GestionHtChanged(sender As System.Object, e As System.EventArgs) Handles txt_HtS.TextChanged, txt_HtI.TextChanged

        If lBuild = True Then Exit Sub

        Dim TempoV As Single
        Dim lPositif As Boolean
        Dim lStrict As Boolean
        Dim Min As Double
        Dim Max As Double

        'GESTION DES TEST
        lPositif = True
        Min = 0.05 / kUnitLongueur(indUnitDimensions)
        lStrict = True
        Max = 2 / kUnitLongueur(indUnitDimensions)

        ''Contrôle de la saisie
        If ValideSaisieTextBox(sender, lPositif, Min, lStrict, Max, TempoV) <> 0 Then
            ' A rejected entry is coloured as an error and leaves the section, its error provider
            ' and the ranges unchanged.
            sender.ForeColor = ColorError.Couleur
            Exit Sub
        Else
            sender.ForeColor = ColorOK.Couleur
        End If

        Select Case sender.name
            Case Me.txt_HtS.Name
                ' TempoV is a Single, so the stored height carries single precision.
                MySectionSup.Ht = TempoV * kUnitLongueur(indUnitDimensions)
                tabErrorP(0).SetError(Me.txt_HtS, "")
                If lSymetric Then
                    MySectionInf.Ht = MySectionSup.Ht
                    ' Writing the lower box raises this handler again for txt_HtI before the upper
                    ' call finishes. The nested call validates, stores the lower height and runs
                    ' MAJ_DonneesFinales, so a symmetric edit recalculates twice.
                    Me.txt_HtI.Text = Me.txt_HtS.Text
                End If

            Case Me.txt_HtI.Name
                MySectionInf.Ht = TempoV * kUnitLongueur(indUnitDimensions)
                tabErrorP(5).SetError(Me.txt_HtI, "")

        End Select

        img_Section.Invalidate()
        MAJ_DonneesFinales()

    End Sub

    ''' <summary>
    ''' Same flow as GestionHtChanged for flange width, accepting 0.05 to 0.5 stored units.
    ''' </summary>
    Private Sub GestionBfChanged(sender As System.Object, e As System.EventArgs) Handles txt_BfS.TextChanged, txt_BfI.TextChanged

        If lBuild = True Then Exit Sub

        Dim TempoV As Single
        Dim lPositif As Boolean
        Dim lStrict As Boolean
        Dim Min As Double
        Dim Max As Double

        'GESTION DES TESTS
        lPositif = True
        Min = 0.05 / kUnitLongueur(indUnitDimensions)
        lStrict = True
        Max = 0.5 / kUnitLongueur(indUnitDimensions)

        If ValideSaisieTextBox(sender, lPositif, Min, lStrict, Max, TempoV) <> 0 Then
            sender.ForeColor = ColorError.Couleur
            Exit Sub
        Else
            sender.ForeColor = ColorOK.Couleur
        End If

        Select Case sender.name
            Case Me.txt_BfS.Name
                MySectionSup.Bf = TempoV * kUnitLongueur(indUnitDimensions)
                tabErrorP(1).SetError(Me.txt_BfS, "")
                If lSymetric Then
                    MySectionInf.Bf = MySectionSup.Bf
                    Me.txt_BfI.Text = Me.txt_BfS.Text
                End If

            Case Me.txt_BfI.Name
                MySectionInf.Bf = TempoV * kUnitLongueur(indUnitDimensions)
                tabErrorP(6).SetError(Me.txt_BfI, "")

        End Select

        img_Section.Invalidate()
        MAJ_DonneesFinales()

    End Sub

    ''' <summary>
    ''' Root radius accepts 0 to 0.1 stored units. Whether the bounds themselves pass depends on
    ''' ValideSaisieTextBox and lStrict.
    ''' </summary>
    Private Sub GestionRcChanged(sender As System.Object, e As System.EventArgs) Handles txt_RcS.TextChanged, txt_RcI.TextChanged

        If lBuild = True Then Exit Sub

        Dim TempoV As Single
        Dim lPositif As Boolean
        Dim lStrict As Boolean
        Dim Min As Double
        Dim Max As Double

        'GESTION DES TESTS
        lPositif = True
        Min = 0 / kUnitLongueur(indUnitDimensions)
        lStrict = True
        Max = 0.1 / kUnitLongueur(indUnitDimensions)

        If ValideSaisieTextBox(sender, lPositif, Min, lStrict, Max, TempoV) <> 0 Then
            sender.ForeColor = ColorError.Couleur
            Exit Sub
        Else
            sender.ForeColor = ColorOK.Couleur
        End If


        Select Case sender.name
            Case Me.txt_RcS.Name

                MySectionSup.Rc = TempoV * kUnitLongueur(indUnitDimensions)
                tabErrorP(4).SetError(Me.txt_RcS, "")
                If lSymetric Then
                    MySectionInf.Rc = MySectionSup.Rc
                    Me.txt_RcI.Text = Me.txt_RcS.Text
                End If


            Case Me.txt_RcI.Name
                MySectionInf.Rc = TempoV * kUnitLongueur(indUnitDimensions)
                tabErrorP(9).SetError(Me.txt_RcI, "")
        End Select

        img_Section.Invalidate()
        MAJ_DonneesFinales()

    End Sub

    ''' <summary>
    ''' One handler for all four thickness boxes; flange and web thickness both accept EPMINI to 0.1
    ''' stored units. Symmetric mirroring applies only to edits in the upper boxes.
    ''' </summary>
    Private Sub GestionEpChanged(sender As System.Object, e As System.EventArgs) Handles txt_TfS.TextChanged, txt_TwS.TextChanged, txt_TwI.TextChanged, txt_TfI.TextChanged

        If lBuild = True Then Exit Sub

        Dim TempoV As Single
        Dim lPositif As Boolean
        Dim lStrict As Boolean
        Dim Min As Double
        Dim Max As Double

        'GESTION DES TESTS
        lPositif = True
        Min = EPMINI / kUnitLongueur(indUnitDimensions)
        lStrict = True
        Max = 0.1 / kUnitLongueur(indUnitDimensions)

        If ValideSaisieTextBox(sender, lPositif, Min, lStrict, Max, TempoV) <> 0 Then
            sender.ForeColor = ColorError.Couleur
            Exit Sub
        Else
            sender.ForeColor = ColorOK.Couleur
        End If

        Select Case sender.name
            Case Me.txt_TwS.Name
                MySectionSup.Tw = TempoV * kUnitLongueur(indUnitDimensions)
                tabErrorP(3).SetError(Me.txt_TwS, "")
                If lSymetric Then
                    MySectionInf.Tw = MySectionSup.Tw
                    ' As with the other mirrors, writing the lower text reruns this handler for
                    ' that box and causes a second recalculation.
                    Me.txt_TwI.Text = Me.txt_TwS.Text
                End If

            Case Me.txt_TfS.Name
                MySectionSup.Tf = TempoV * kUnitLongueur(indUnitDimensions)
                tabErrorP(2).SetError(Me.txt_TfS, "")
                If lSymetric Then
                    MySectionInf.Tf = MySectionSup.Tf
                    Me.txt_TfI.Text = Me.txt_TfS.Text
                End If

            Case Me.txt_TwI.Name
                MySectionInf.Tw = TempoV * kUnitLongueur(indUnitDimensions)
                tabErrorP(8).SetError(Me.txt_TwI, "")

            Case Me.txt_TfI.Name
                MySectionInf.Tf = TempoV * kUnitLongueur(indUnitDimensions)
                tabErrorP(7).SetError(Me.txt_TfI, "")
        End Select

        img_Section.Invalidate()
        MAJ_DonneesFinales()

    End Sub

End Class
