Partial Public Class Frm_DecoupeHConstante
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the dialog's state from the current beam, in this order: read the flags, set the
    ''' read-only boxes, fill MyBeam, derive the imposed values and the beam length, create the
    ''' ErrorProviders, choose the imposed checkboxes, fill both tabs and compute the input bounds.
    ''' lBuild is set True near the start and cleared only as the last step, so it stays True during
    ''' every control change made here.
    ''' </summary>
    Private Sub InitialisationFenetre()

        Icon = Frm_LorlaZo.Icon

        ' lCourbe is True only for a curved beam. It decides whether the radius controls are shown
        ' and whether LongueurD below is an arc length or the horizontal span.
        lCourbe = tabPoutres(iPoutreEnCours).Type = Cls_Beam.Enu_TypeBeam.PoutreCourbe
        lSymetric = tabPoutres(iPoutreEnCours).lSymetric
        ' lWizard must be read from iComWnd before the next line overwrites it with Annuler.
        ' Swapping the two lines would test Annuler instead of the caller's value.
        lWizard = iComWnd <> Enu_Fenetre.Nulle
        iComWnd = Enu_Fenetre.Annuler

        lBuild = True

        ' Initialisation Aide
        HelpProvider.HelpNamespace = FileACB.Help

        ' Couleur de saisie (on mémorise) et couleur de suivi
        ColorSaisie = txt_WDiametre.BackColor
        ColorSuivi = ColorFixe.Couleur

        ' fenètre suivi --> readonly
        txt_SPortee.ReadOnly = True
        txt_WPortee.ReadOnly = True
        txt_SRayon.ReadOnly = True
        txt_WRayon.ReadOnly = True
        txt_SRayon.BackColor = ColorFixe.Couleur
        txt_WRayon.BackColor = ColorFixe.Couleur
        txt_WPortee.BackColor = ColorFixe.Couleur

        ' variables de sorties
        txt_SDiametre.ReadOnly = True
        txt_SSpacing.ReadOnly = True
        txt_SAlpha.ReadOnly = True
        txt_SMontant.ReadOnly = True
        txt_SDiametre.BackColor = ColorFixe.Couleur
        txt_SSpacing.BackColor = ColorFixe.Couleur
        txt_SAlpha.BackColor = ColorFixe.Couleur
        txt_SMontant.BackColor = ColorFixe.Couleur

        txt_SHauteur.ReadOnly = True
        txt_SHauteur.BackColor = ColorFixe.Couleur
        ' A symmetric beam gets its lower chord height as a fixed output. Otherwise the box is
        ' editable and borrows txt_SHMembSup's background, which this method never changes.
        If lSymetric Then
            txt_SHMembInf.ReadOnly = True
            txt_SHMembInf.BackColor = ColorFixe.Couleur
        Else
            txt_SHMembInf.ReadOnly = False
            txt_SHMembInf.BackColor = txt_SHMembSup.BackColor
        End If

        etq_SExtremaH.Visible = False
        etq_SExtremaWExt.Visible = False

        etq_WNombreSolutions.Text = ""

        ' Courbe ou pas
        etq_WRayon.Visible = lCourbe
        txt_WRayon.Visible = lCourbe
        etq_WUnitRayon.Visible = lCourbe
        etq_SRayon.Visible = lCourbe
        txt_SRayon.Visible = lCourbe
        etq_SUnitRayon.Visible = lCourbe

        ' The Previous button only makes sense when the dialog was opened as a wizard step.
        cmd_Precedent.Visible = lWizard
        cmd_Decoupe.Visible = lPOM
        cmd_Decoupe.Visible = InfoACB.lExpert
        img_Expert.Visible = InfoACB.lExpert
        chk_AfficherDecoupe.Visible = InfoACB.lExpert

        ' Column widths are set as fractions of the grid's current width, so this must run once
        ' the grid is sized.
        PrepareGrilleSolutions()

        ' pas de dessin à priori
        grp_Dessin.Text = ""

        MAJ_WCellSpacing()
        etq_Extrema.Text = ""
        etq_Extrema.Visible = False

        ' unite de longueur
        etq_WUnitPortee.Text = tabUnitLongueur(indUnitLongueur)
        etq_WUnitRayon.Text = tabUnitLongueur(indUnitLongueur)
        etq_WUnitDiametre.Text = tabUnitLongueur(indUnitDimensions)
        etq_WUnitEntraxe.Text = tabUnitLongueur(indUnitDimensions)
        etq_WUnitMontant.Text = tabUnitLongueur(indUnitDimensions)
        etq_WUnitHauteur.Text = tabUnitLongueur(indUnitDimensions)

        etq_SUnitPortee.Text = tabUnitLongueur(indUnitLongueur)
        etq_SUnitRayon.Text = tabUnitLongueur(indUnitLongueur)
        etq_SUnitHauteur.Text = tabUnitLongueur(indUnitDimensions)
        etq_SUnitHMembInf.Text = tabUnitLongueur(indUnitDimensions)
        etq_SUnitHMembSup.Text = tabUnitLongueur(indUnitDimensions)
        etq_SUnitDiametre.Text = tabUnitLongueur(indUnitDimensions)
        etq_SUnitEntraxe.Text = tabUnitLongueur(indUnitDimensions)
        etq_SUnitMontant.Text = tabUnitLongueur(indUnitDimensions)
        etq_SUnitMasse.Text = "kg"

        ' All later reads of the beam's geometry, sections and openings go through MyBeam, which
        ' is filled here from the beam at iPoutreEnCours.
        MyBeam.TransfertFrom(tabPoutres(iPoutreEnCours))
        ' lProfilIdent needs both the label and the range to match. lProfilMeme also requires
        ' identical steel, compared on AcierNew or Acier according to lNewBase.
        lProfilIdent = (MyBeam.SectionInf.Etiquette = MyBeam.SectionSup.Etiquette) And
            (MyBeam.SectionInf.Gamme = MyBeam.SectionSup.Gamme)
        If MyBeam.lNewBase Then
            lProfilMeme = lProfilIdent And AciersIdentiques(MyBeam.SectionInf.AcierNew, MyBeam.SectionSup.AcierNew)
        Else
            lProfilMeme = lProfilIdent And AciersIdentiques(MyBeam.SectionInf.Acier, MyBeam.SectionSup.Acier)
        End If

        DecoupeKSup = MyBeam.SectionSup.ParametreDecoupeK
        DecoupeKInf = MyBeam.SectionInf.ParametreDecoupeK

        RCourbure = MyBeam.RayCourbe
        DefEndMontant = tabPoutres(iPoutreEnCours).DefEndMontant
        ' A beam with no openings yet always starts with equal end posts, whatever end-post
        ' definition is stored.
        If tabPoutres(iPoutreEnCours).Ouvertures.Count = 0 Then DefEndMontant = Enu_MontantExtremites.MontantsEgaux
        ExtremaHauteurMembrures(MyBeam)
        DiametreImpose = MyBeam.Diametre
        HauteurImposee = MyBeam.HauteurExt
        ' The ratio is spacing over diameter, and the post width is the difference: Espacement 600
        ' and Diametre 400 give AlphaImpose 1.5 and wMontantImpose 200.
        AlphaImpose = MyBeam.Espacement / MyBeam.Diametre
        EntraxeImpose = MyBeam.Espacement
        wMontantImpose = MyBeam.Espacement - MyBeam.Diametre
        ' This starting value is replaced in AfficheTabAssistance by a value whose meaning depends
        ' on DefWCell.
        SpacingImpose = EntraxeImpose

        ' A curved beam is measured along its arc as radius × angle, for example 20000 × 0.3 =
        ' 6000. A straight beam uses PorteeH.
        If lCourbe Then
            LongueurD = RCourbure * MyBeam.AnglePoutreCourbe
        Else
            LongueurD = MyBeam.PorteeH
        End If

        ' Base LPO
        Dim FyCorrSup As Double
        ' LimitesFy fills both yield strengths through its ByRef arguments. Only FyInf is kept at
        ' form level.
        Call MyBeam.LimitesFy(FyCorrSup, FyInf)

        ' This is the usual steel-design factor ε = √(235 / fy), taken with the larger of the two
        ' chord strengths. For example, 355 and 275 give √(235/355) ≈ 0.814.
        EpsilonW = Math.Sqrt(235 / Math.Max(FyCorrSup, FyInf))

        ' Programmation des boutons de modification
        txt_SEndSymetric.ReadOnly = True
        txt_SEndSymetric.BackColor = ColorFixe.Couleur
        txt_SNombreO.ReadOnly = True
        txt_SMasse.ReadOnly = True
        txt_SNombreO.BackColor = ColorFixe.Couleur
        txt_SMasse.BackColor = ColorFixe.Couleur
        txt_SNombreO.TabStop = False
        txt_SMasse.TabStop = False

        ' Mise à jour des boutons de dimensions de decoupe
        txt_SHTeSup.ReadOnly = True
        txt_SLIniSup.ReadOnly = True
        txt_SCutSup.ReadOnly = True
        txt_SdWSup.ReadOnly = True

        txt_SHTeSup.ReadOnly = True
        txt_SHTeSup.BackColor = ColorFixe.Couleur
        txt_SLIniSup.BackColor = ColorFixe.Couleur
        txt_SCutSup.BackColor = ColorFixe.Couleur
        txt_SdWSup.BackColor = ColorFixe.Couleur
        txt_SHTeSup.TabStop = False
        txt_SLIniSup.TabStop = False
        txt_SCutSup.TabStop = False
        txt_SdWSup.TabStop = False

        txt_SHTeInf.ReadOnly = True
        txt_SLIniInf.ReadOnly = True
        txt_SCutInf.ReadOnly = True
        txt_SdWInf.ReadOnly = True
        txt_SHTeInf.BackColor = ColorFixe.Couleur
        txt_SLIniInf.BackColor = ColorFixe.Couleur
        txt_SCutInf.BackColor = ColorFixe.Couleur
        txt_SdWInf.BackColor = ColorFixe.Couleur
        txt_SHTeInf.TabStop = False
        txt_SLIniInf.TabStop = False
        txt_SCutInf.TabStop = False
        txt_SdWInf.TabStop = False

        txt_SCutSup.TextAlign = HorizontalAlignment.Center
        txt_SCutInf.TextAlign = HorizontalAlignment.Center
        txt_SdWSup.TextAlign = HorizontalAlignment.Center
        txt_SdWInf.TextAlign = HorizontalAlignment.Center
        txt_SHTeSup.TextAlign = HorizontalAlignment.Center
        txt_SHTeInf.TextAlign = HorizontalAlignment.Center
        txt_SLIniSup.TextAlign = HorizontalAlignment.Center
        txt_SLIniInf.TextAlign = HorizontalAlignment.Center

        ' One ErrorProvider is kept per variable, keyed by Enu_Variables. The
        ' PreparationErrorProviders methods look these keys up, so every key they use must be
        ' added here first.
        tab_ErrP.Add(Enu_Variables.Portee, New ErrorProvider)
        tab_ErrP.Add(Enu_Variables.Alpha, New ErrorProvider)
        tab_ErrP.Add(Enu_Variables.Diametre, New ErrorProvider)
        tab_ErrP.Add(Enu_Variables.Entraxe, New ErrorProvider)
        tab_ErrP.Add(Enu_Variables.MontantOrigine, New ErrorProvider)
        tab_ErrP.Add(Enu_Variables.MontantExtremite, New ErrorProvider)
        tab_ErrP.Add(Enu_Variables.Montant, New ErrorProvider)
        tab_ErrP.Add(Enu_Variables.Hauteur, New ErrorProvider)

        ' All three imposed flags are cleared first, so each branch below only has to switch on
        ' the ones it needs.
        lDiametreImpose = False
        lSpacingImpose = False
        lHauteurImposee = False
        ' Définition de l'ongle de départ
        If tabPoutres(iPoutreEnCours).Ouvertures.Count = 0 Or
            tabPoutres(iPoutreEnCours).NouvellePoutre Or lWizard Then
            TabControl.SelectedTab = TabAssistance
            PreparationErrorProvidersAssistance()
            ' Cas d'un premier calcul
            lDiametreImpose = True
            chk_WDiametre.Checked = True
        Else
            TabControl.SelectedTab = TabAssistance
            PreparationErrorProvidersAssistance()
            ' Cas où l'on veut modifier la solution en cours
            lDiametreImpose = True
            chk_WDiametre.Checked = True
            lSpacingImpose = True
            chk_WSpacingImpose.Checked = True
            lHauteurImposee = True
            chk_WHauteur.Checked = True
        End If
        ' Both tabs are filled only after MyBeam, LongueurD and the imposed flags are set, because
        ' they read them.
        AfficheTabAssistance()
        AfficheTabSolution()

        ' strProfil, strProfils, strUChord and strLChord are set by GestionLangue, so that method
        ' must have run for the legend to carry translated text.
        If lProfilIdent Then
            strLegendeProfil = strProfil & " : " & MyBeam.SectionSup.Etiquette
        Else
            strLegendeProfil = strProfils & " : " &
                strUChord & " " & MyBeam.SectionSup.Etiquette &
                " / " & strLChord & " " & MyBeam.SectionInf.Etiquette
        End If

        ' Bornes de saisie possibles pour les variables
        BornesSaisie()

        ' The last tab used replaces the TabAssistance choice made above.
        TabControl.SelectedIndex = LastIndexWindow.DecoupeHConstante

        lBuild = False

    End Sub

    ''' <summary>
    ''' Computes the accepted ranges for the diameter, the total height and the centre spacing from
    ''' the fixed limits and the chord sections.
    ''' </summary>
    Private Sub BornesSaisie()

        ' Mise à jour des bornes coté assistance
        DIAMINI = Math.Max(DIAMETREMINI, (WMONTANTMINI / (ALPHAMAXI - 1)))
        DIAMAXI = DIAMETREMAXI
        ' The total height ranges from half the summed chord section heights up to their full sum:
        ' sections of 400 and 300 give HMINI 350 and HMAXI 700.
        HMAXI = MyBeam.SectionSup.Ht + MyBeam.SectionInf.Ht
        HMINI = (MyBeam.SectionSup.Ht + MyBeam.SectionInf.Ht) / 2
        ' The smallest spacing must satisfy both the minimum post width and the minimum ratio at
        ' the smallest diameter. The largest spacing is the largest diameter at the largest ratio.
        EMINI = Math.Max(DIAMINI + WMONTANTMINI, DIAMINI * ALPHAMINI)
        EMAXI = DIAMAXI * ALPHAMAXI

    End Sub

    ''' <summary>
    ''' Reads the #FRMDECOUPEHCONSTANTE block of the language file into a key-to-text dictionary,
    ''' then assigns the texts to the controls. It also keeps the strings other methods use later.
    ''' </summary>
    Private Sub GestionLangue()

        Dim tabLg As Dictionary(Of String, String)
        Dim LgFile As New cls_LinesOfFile(FileACB.Langue, "#FRMDECOUPEHCONSTANTE")
        tabLg = New Dictionary(Of String, String)

        Call LgFile.CreationBloc(tabLg)

        ' The Dictionary indexer throws at the first missing key. Every assignment after that key
        ' is skipped, and the problem is reported through GestionErreursACB.
        Try
            Text = tabLg("TITLE")

            ' General
            cmd_Valider.Text = tabLg("OK")
            cmd_Annuler.Text = tabLg("CANCEL")

            cmd_Precedent.Text = "< " & tabLg("PREVIOUS")

            ' The Next and OK captions are stored rather than applied here, because the choice
            ' between them is made after the Try block.
            strNext = tabLg("NEXT") & " >"
            strOK = tabLg("OK")

            cmd_Decoupe.Text = tabLg("DRAWCUTTING")
            chk_AfficherDecoupe.Text = tabLg("DRAWCUTTING")

            ' Onglet Assistant
            TabAssistance.Text = tabLg("TABWIZARD")

            ' Données d'entrée
            grp_WDimensions.Text = tabLg("GRPDIM")
            ' The length label follows the beam type, the same test that sets lCourbe.
            If tabPoutres(iPoutreEnCours).Type = Cls_Beam.Enu_TypeBeam.PoutreCourbe Then
                etq_WPortee.Text = tabLg("CURVEDLENGTH")
            Else
                etq_WPortee.Text = tabLg("SPANLENGTH")
            End If
            etq_WRayon.Text = tabLg("CURVRADIUS")

            grp_WParametres.Text = tabLg("GRPPARAM")
            etq_WParametres.Text = tabLg("WPARAM")
            chk_WDiametre.Text = tabLg("DIAMETER")
            chk_WSpacingImpose.Text = tabLg("SPACING")
            etq_WMontant.Text = tabLg("PWPOST") & " w = "
            etq_WEntraxe.Text = tabLg("PSPACING") & " e = "
            etq_WAlpha.Text = tabLg("PALPHA") & " e / a0 = "
            chk_WHauteur.Text = tabLg("HEIGHT")

            ' Tableau de solutions
            TabSolution.Text = tabLg("TABSOL")

            ' Dimensions
            Grp_SDimensions.Text = tabLg("GRPDIM")
            If tabPoutres(iPoutreEnCours).Type = Cls_Beam.Enu_TypeBeam.PoutreCourbe Then
                etq_SPortee.Text = tabLg("CURVEDLENGTH")
            Else
                etq_SPortee.Text = tabLg("SPANLENGTH")
            End If
            etq_SRayon.Text = tabLg("CURVRADIUS")

            ' Hauteur
            grp_SHauteur.Text = tabLg("GRPSHEIGHT")
            etq_SHauteur.Text = tabLg("TOTALHEIGHT")
            etq_SHMembSup.Text = tabLg("HUCHORD")
            etq_SHMembInf.Text = tabLg("HLCHORD")

            ' Caisson
            grp_SOuvertures.Text = tabLg("GRPSCELLS")
            etq_SDiametre.Text = tabLg("SDIAMETER") & " a0 = "
            etq_SEntraxe.Text = tabLg("SSPACING") & " e = "
            etq_SMontant.Text = tabLg("SWEBPOST") & " w = "
            etq_SAlpha.Text = tabLg("SALPHA") & " e / a0 = "

            ' Espacement
            grp_Espacement.Text = tabLg("GRPSPACING")

            ' Montants
            grp_SMontantsExtremites.Text = tabLg("GRPENDPOSTS")
            opt_SEndSymetric.Text = tabLg("SAMEW")
            opt_SLeftEndImposed.Text = tabLg("IMPOSEDLEFT")
            etq_SEndSymetric.Text = tabLg("ENDPW")
            etq_SEndLeft.Text = tabLg("ENDPWLEFT")
            opt_SRightEndImposed.Text = tabLg("IMPOSEDRIGHT")
            etq_SEndRight.Text = tabLg("ENDPWRIGHT")

            ' Solution
            grp_SSolution.Text = tabLg("GRPSOLUTION")
            etq_SMasse.Text = tabLg("SMASSE")
            etq_SNombreO.Text = tabLg("SNUMBER")

            ' Découpe
            grp_SDecoupe.Text = tabLg("GRPSCUTTING")
            ' The cutting labels append the unit in brackets. The initial length uses the length
            ' unit, and the other three use the dimension unit.
            etq_SLongueurInitiale.Text = tabLg("CUTLINITIAL") & " (" & tabUnitLongueur(indUnitLongueur) & ")"
            etq_STraitDecoupe.Text = tabLg("CUTBW") & " (" & tabUnitLongueur(indUnitDimensions) & ")"
            etq_SHauteurTe.Text = tabLg("CUTHTEE") & " (" & tabUnitLongueur(indUnitDimensions) & ")"
            etq_SInterpenetration.Text = tabLg("CUTDW") & " (" & tabUnitLongueur(indUnitDimensions) & ")"
            etq_SMembSup.Text = tabLg("SEUCHORD")
            etq_SMembInf.Text = tabLg("SELCHORD")

            ' Column headers are built from fixed symbols plus the dimension unit, not from the
            ' language file, so they are the same in every language.
            Col_Indice.HeaderText = "n°"
            Col_Diametre.HeaderText = "a0" & " (" & tabUnitLongueur(indUnitDimensions) & ")"
            Col_HTotale.HeaderText = "Ht" & " (" & tabUnitLongueur(indUnitDimensions) & ")"
            Col_wMontant.HeaderText = "w" & " (" & tabUnitLongueur(indUnitDimensions) & ")"
            Col_wSpacing.HeaderText = "e" & " (" & tabUnitLongueur(indUnitDimensions) & ")"
            Col_Alpha.HeaderText = "e / a0"
            Col_nbOuv.HeaderText = "n"
            Col_Masse.HeaderText = "m (kg)"

            cmd_Chercher.Text = tabLg("SEARCH")
            ' These strings are only stored here. The solution count, the no-solution messages and
            ' the profile legend in InitialisationFenetre use them.
            strNombreSolutions = tabLg("NUMBERSOL")
            strNoSolution = tabLg("NOSOLUTION")
            strNoParametre = tabLg("NOPARAMETER")
            strProfil = tabLg("BASEPROFIL")
            strProfils = tabLg("BASEPROFILS")
            strUChord = tabLg("UCHORD")
            strLChord = tabLg("LCHORD")

            strWait = tabLg("WAIT")

        Catch Ex As Exception

            GestionErreursACB(Name, "Gestion Langue", "Problème dans la lecture des champs langue")

        End Try

        ' The caption depends on iComWnd at the moment of the call. InitialisationFenetre
        ' overwrites iComWnd with Annuler, so the order of the two calls decides whether OK or
        ' Next is shown.
        If iComWnd = Enu_Fenetre.Nulle Then
            cmd_Valider.Text = strOK
        Else
            cmd_Valider.Text = strNext
        End If

    End Sub

    ''' <summary>
    ''' Sets the look of the solution grid: no cell borders, an 8-point font, centred cells and
    ''' headers, and column widths proportional to the grid width.
    ''' </summary>
    Private Sub PrepareGrilleSolutions()

        Grid_Solutions.CellBorderStyle = DataGridViewCellBorderStyle.None
        Grid_Solutions.DefaultCellStyle.Padding = New Padding(0)
        ' The new font keeps the grid's current font family and only fixes the size and style.
        Grid_Solutions.Font = New Font(Grid_Solutions.Font.FontFamily, 8, FontStyle.Regular, GraphicsUnit.Point)

        Grid_Solutions.BorderStyle = BorderStyle.Fixed3D
        Grid_Solutions.BackgroundColor = txt_WPortee.BackColor

        Col_Diametre.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Col_HTotale.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Col_Indice.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Col_nbOuv.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Col_wMontant.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Col_wSpacing.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Col_Alpha.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Col_Masse.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        Col_Diametre.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        Col_HTotale.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        Col_Indice.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        Col_nbOuv.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        Col_wMontant.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        Col_wSpacing.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        Col_Alpha.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        Col_Masse.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter

        ' Six columns get 13.8 % of the width and the two narrow ones half that, 96.6 % in all. On
        ' a 500-pixel grid that gives 69 pixels for a wide column and CInt(34.5) = 34 for a narrow
        ' one, since CInt rounds halves to even.
        Col_Indice.Width = CInt(Grid_Solutions.Width * 0.138F / 2)
        Col_Alpha.Width = CInt(Grid_Solutions.Width * 0.138F)
        Col_HTotale.Width = CInt(Grid_Solutions.Width * 0.138F)
        Col_Diametre.Width = CInt(Grid_Solutions.Width * 0.138F)
        Col_nbOuv.Width = CInt(Grid_Solutions.Width * 0.138F / 2)
        Col_wMontant.Width = CInt(Grid_Solutions.Width * 0.138F)
        Col_wSpacing.Width = CInt(Grid_Solutions.Width * 0.138F)
        Col_Masse.Width = CInt(Grid_Solutions.Width * 0.138F)

        ' The index column is drawn in blue to set it apart from the numeric result columns.
        Col_Indice.DefaultCellStyle.ForeColor = Color.Blue

    End Sub

    ''' <summary>
    ''' Binds the ErrorProviders to the solution-tab boxes. The Portee provider is the same object
    ''' that PreparationErrorProvidersAssistance binds to txt_WPortee.
    ''' </summary>
    Private Sub PreparationErrorProvidersSolution()

        PrepareErreurTextBox(tab_ErrP.Item(Enu_Variables.Portee), txt_SPortee, False)

        PrepareErreurTextBox(tab_ErrP.Item(Enu_Variables.MontantOrigine), txt_SEndLeft, False)
        PrepareErreurTextBox(tab_ErrP.Item(Enu_Variables.MontantExtremite), txt_SEndRight, False)

        PrepareErreurTextBox(tab_ErrP.Item(Enu_Variables.Diametre), txt_SDiametre, False)
        PrepareErreurTextBox(tab_ErrP.Item(Enu_Variables.Entraxe), txt_SSpacing, False)
        PrepareErreurTextBox(tab_ErrP.Item(Enu_Variables.Alpha), txt_SAlpha, False)
        PrepareErreurTextBox(tab_ErrP.Item(Enu_Variables.Montant), txt_SMontant, False)

        PrepareErreurTextBox(tab_ErrP.Item(Enu_Variables.Hauteur), txt_SHauteur, False)

    End Sub

    Private Sub PreparationErrorProvidersAssistance()

        PrepareErreurTextBox(tab_ErrP.Item(Enu_Variables.Portee), txt_WPortee, False)

    End Sub

    ''' <summary>
    ''' Fills the assistant tab from MyBeam and resets the imposed diameter, height and spacing to
    ''' the beam's current values.
    ''' </summary>
    Private Sub AfficheTabAssistance()

        ' The values are narrowed to Single, so the imposed values set below carry single
        ' precision.
        Dim waDiametre As Single, wSpacing As Single, wMontant As Single

        txt_WPortee.Text = GetStringInUnit(LongueurD, Enu_TypeVariable.Longueur, 4, 3, False)
        txt_WHauteur.Text = GetStringInUnit(MyBeam.HauteurOri, Enu_TypeVariable.Dimension, 5, 4, False)

        If MyBeam.Ouvertures.Count > 1 Then
            waDiametre = CSng(MyBeam.Diametre)
            wSpacing = CSng(MyBeam.Espacement)
            wMontant = wSpacing - waDiametre

            txt_WDiametre.Text = GetStringInUnit(waDiametre, Enu_TypeVariable.Dimension, 5, 4, False)
            txt_WSpacing.Text = GetStringInUnit(wSpacing, Enu_TypeVariable.Dimension, 5, 4, False)
            txt_WMontant.Text = GetStringInUnit(wMontant, Enu_TypeVariable.Dimension, 5, 4, False)
            ' The ratio is shown with two decimals, so 600 / 400 appears as 1.50.
            txt_WAlpha.Text = Format(wSpacing / waDiametre, "0.00")
        Else
            waDiametre = CSng(MyBeam.Diametre)
            wSpacing = CSng(MyBeam.Espacement)
            wMontant = wSpacing - waDiametre

            txt_WDiametre.Text = GetStringInUnit(waDiametre, Enu_TypeVariable.Dimension, 5, 4, False)
            txt_WSpacing.Text = GetStringInUnit(wSpacing, Enu_TypeVariable.Dimension, 5, 4, False)
            txt_WAlpha.Text = Format(wSpacing / waDiametre, "0.00")
            txt_WMontant.Text = GetStringInUnit(wMontant, Enu_TypeVariable.Dimension, 5, 4, False)
        End If

        ' These overwrite the values set in InitialisationFenetre. HauteurImposee now comes from
        ' HauteurOri instead of HauteurExt.
        DiametreImpose = waDiametre
        HauteurImposee = MyBeam.HauteurOri

        ' The imposed spacing is stored in the form chosen by DefWCell. With a0 = 400 and e = 600
        ' it is 1.5 for Alpha, 600 for Spacing and 200 for WebPost. Any other value leaves
        ' SpacingImpose as it was.
        Select Case DefWCell
            Case Enu_DefinitionEspacement.Alpha
                SpacingImpose = wSpacing / waDiametre
            Case Enu_DefinitionEspacement.Spacing
                SpacingImpose = wSpacing
            Case Enu_DefinitionEspacement.WebPost
                SpacingImpose = wSpacing - waDiametre
        End Select

        If lCourbe Then
            txt_WRayon.Text = GetStringInUnit(MyBeam.RayCourbe, Enu_TypeVariable.Longueur, 5, 4, False)
        End If

    End Sub

    ''' <summary>
    ''' Fills the solution tab from MyBeam. It shows the cell dimensions and end posts only when
    ''' there is an actual row of openings, and otherwise clears the solution.
    ''' </summary>
    Private Sub AfficheTabSolution()

        Dim waDiametre As Single, wSpacing As Single, wMontant As Single

        txt_SPortee.Text = GetStringInUnit(LongueurD, Enu_TypeVariable.Longueur, 4, 3, False)

        ' Spacing and end posts only exist between at least two openings. With fewer, the
        ' symmetric end-post option is selected instead.
        If MyBeam.Ouvertures.Count > 1 Then

            waDiametre = CSng(MyBeam.Diametre)
            wSpacing = CSng(MyBeam.Espacement)
            wMontant = wSpacing - waDiametre

            txt_SDiametre.Text = GetStringInUnit(waDiametre, Enu_TypeVariable.Dimension, 5, 4, False)
            txt_SSpacing.Text = GetStringInUnit(wSpacing, Enu_TypeVariable.Dimension, 5, 4, False)
            txt_SMontant.Text = GetStringInUnit(wMontant, Enu_TypeVariable.Dimension, 5, 4, False)
            txt_SAlpha.Text = Format(wSpacing / waDiametre, "0.00")

            AfficheMontantExtremites()

        Else

            opt_SEndSymetric.Checked = True

        End If

        txt_SHauteur.Text = GetStringInUnit(MyBeam.HauteurOri, Enu_TypeVariable.Dimension, 5, 4, False)
        ' The upper chord height is the total minus the lower chord height: HauteurOri 700 and
        ' HMembInfOri 300 give 400.
        txt_SHMembSup.Text = GetStringInUnit(MyBeam.HauteurOri - MyBeam.HMembInfOri, Enu_TypeVariable.Dimension, 5, 4, False)
        txt_SHMembInf.Text = GetStringInUnit(MyBeam.HMembInfOri, Enu_TypeVariable.Dimension, 5, 4, False)

        If lCourbe Then
            txt_SRayon.Text = GetStringInUnit(MyBeam.RayCourbe, Enu_TypeVariable.Longueur, 5, 4, False)
        End If

        ' The current beam is shown as the solution only when it has at least two openings.
        ' Otherwise the tab is cleared.
        If MyBeam.Ouvertures.Count > 1 Then
            AfficherMyBeamSolution()
        Else
            EffaceTabSolution()
        End If

    End Sub

End Class
