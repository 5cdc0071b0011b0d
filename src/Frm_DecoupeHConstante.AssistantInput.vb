#Region "Imports directives"
Imports LorlaZo.Mod_Declarations
Imports LorlaZo.Mod_OutilsGraph
#End Region

Partial Public Class Frm_DecoupeHConstante
    Inherits System.Windows.Forms.Form

#Region "Declarations"

#Region "tableau des ErrorProviders"
#End Region

    '----------------------------------------------------------------------
    ' Variables Géométriques avec encapsulation
    '----------------------------------------------------------------------

    '--------------------------------------------------------------------------------------
    ' Variables de Text
    '--------------------------------------------------------------------------------------  

    '--------------------------------------------------------------------------------------
    ' Contrôles
    '--------------------------------------------------------------------------------------  

#End Region

#Region "Gestion des onglets"

    ' --------------------------------------------------------------------------------
    '   TabControl_SelectedIndexChanged : Préparation des ErrorProviders
    '                                     selon l'onglet sélectionné
    ' --------------------------------------------------------------------------------
    Private Sub TabControl_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl.SelectedIndexChanged

        ' Index 0 is the assistance (wizard) page and index 1 the solution page; other indices do
        ' nothing.
        Select Case TabControl.SelectedIndex
            Case 0
                Call PreparationErrorProvidersAssistance()
            Case 1
                Call PreparationErrorProvidersSolution()

                ' ---------------------------------
                '   Bornes du pas de montant d'extremité
                ' ---------------------------------
                wExtMINI = WMONTANTMINI
                ' The end web-post may range from the minimum web-post up to that minimum plus one
                ' full beam spacing. For example, with a spacing of 400 the upper bound is 400
                ' above the lower one.
                wExtMAXI = WMONTANTMINI + MyBeam.Espacement
                ' The lower bound is formatted with False and the upper bound with True as the
                ' last argument of GetStringInUnit, so the two sides of the range are formatted
                ' differently.
                etq_SExtremaWExt.Text = GetStringInUnit(wExtMINI, Enu_TypeVariable.Dimension, 4, 3, False) & " <= wExt <= " & GetStringInUnit(wExtMAXI, Enu_TypeVariable.Dimension, 4, 3, True)
        End Select

    End Sub

    ' ------------------------------------------------------------------------
    '   MAJ_WCellSpacing : Mise à jour des couleurs et des tabulations
    '               des zones de saisie selon le type de maille
    ' ------------------------------------------------------------------------
    Private Sub MAJ_WCellSpacing()

        ' Only one of the three wizard spacing fields is the input at a time; its background marks
        ' it as the field to type in.
        Select Case DefWCell
            Case Enu_DefinitionEspacement.Alpha
                txt_WAlpha.BackColor = ColorSaisie
                txt_WSpacing.BackColor = ColorSuivi
                txt_WMontant.BackColor = ColorSuivi
            Case Enu_DefinitionEspacement.Spacing
                txt_WAlpha.BackColor = ColorSuivi
                txt_WSpacing.BackColor = ColorSaisie
                txt_WMontant.BackColor = ColorSuivi
            Case Enu_DefinitionEspacement.WebPost
                txt_WAlpha.BackColor = ColorSuivi
                txt_WSpacing.BackColor = ColorSuivi
                txt_WMontant.BackColor = ColorSaisie
        End Select

        ' Only the driving field stays reachable with the Tab key; the two derived fields can
        ' still be clicked, and clicking one makes it the driver through GestionEnterWEntraxe.
        txt_WAlpha.TabStop = (DefWCell = Enu_DefinitionEspacement.Alpha)
        txt_WMontant.TabStop = (DefWCell = Enu_DefinitionEspacement.WebPost)
        txt_WSpacing.TabStop = (DefWCell = Enu_DefinitionEspacement.Spacing)

    End Sub

#End Region

#Region "Gestion des Enter"

    ' ------------------------------------------------------------------------
    '   GestionEnterWEntraxe : Gestion des évènements Enter de la zone
    '               de saisie définissant l'entraxe de la maille
    '               pas de structure, diamètre, tubes ou pas Montant
    '               Alpha
    ' ------------------------------------------------------------------------
    Private Sub GestionEnterWEntraxe(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_WAlpha.Enter, txt_WMontant.Enter, txt_WSpacing.Enter

        ' ------------------------------------------------------------------------
        ' Sauvegarde du type de la maille
        ' ------------------------------------------------------------------------
        Dim DSCo As Enu_DefinitionEspacement
        ' The mode in effect before this Enter is kept so colours and tab stops are refreshed only
        ' if the focused field changes the mode.
        DSCo = Me.DefWCell

        ' -----------------------------------------
        '   Affichage de la zone de message
        '   Patientez ...
        ' -----------------------------------------
        Me.etq_Extrema.Text = Me.strWait & " ..."
        Me.etq_Extrema.Visible = True
        ' Lets the form repaint the wait message before the envelope calculation, which runs on
        ' the UI thread and would otherwise hide it.
        Application.DoEvents()
        ' -----------------------------------------
        '   Calcul des bornes de l'espacement
        ' -----------------------------------------
        Dim eMax As Double, eMini As Double
        ' Only one of these pairs is filled, depending on which field has focus; alpha bounds are
        ' Single because they are shown as a dimensionless ratio.
        Dim wMini As Double, wMax As Double
        Dim iMax As Single, iMini As Single

        ' ------------------------------------------------------------------------------------------
        '   En fonction du contrôle utilisé afin de déterminer
        '   le type de maille
        ' ------------------------------------------------------------------------------------------
        Select Case sender.name

            ' The focused control is identified by comparing its Name property late-bound, so this
            ' handler serves all three spacing boxes.
            Case txt_WSpacing.Name

                DefWCell = Enu_DefinitionEspacement.Spacing
                ' Loading the stored value for the new mode keeps SpacingImpose consistent with
                ' DefWCell before either is passed to the diameter or height envelope.
                SpacingImpose = EntraxeImpose

                ' --------------------------------
                '       Calcul de l'enveloppe de solution
                ' --------------------------------
                Call EnveloppeEntraxe(LongueurD, lProfilIdent, MyBeam.SectionSup, MyBeam.SectionInf, _
                                        Me.chk_WDiametre.Checked, DiametreImpose, _
                                        Me.chk_WHauteur.Checked, HauteurImposee, _
                                        EpsilonW, DecoupeKSup, DecoupeKInf, _
                                        lCourbe, RCourbure, FyInf, 1, eMax, eMini)

                ' --------------------------------
                '       Affichage de l'enveloppe de solution
                ' --------------------------------
                etq_Extrema.Text = GetStringInUnit(eMini, Enu_TypeVariable.Dimension, 3, 2, True) & " < e < " & GetStringInUnit(eMax, Enu_TypeVariable.Dimension, 3, 2, True)

            ' In web-post mode the envelope gives the allowed range of the solid web width w
            ' between openings, instead of the centre spacing e.
            Case Me.txt_WMontant.Name

                DefWCell = Enu_DefinitionEspacement.WebPost
                SpacingImpose = wMontantImpose

                ' Same inputs as the spacing envelope: the diameter and height are constrained
                ' only if their boxes are checked. The last two arguments receive the maximum and
                ' then the minimum.
                Call EnveloppeWMontant(LongueurD, lProfilIdent, MyBeam.SectionSup, MyBeam.SectionInf, _
                                        chk_WDiametre.Checked, DiametreImpose, _
                                        chk_WHauteur.Checked, HauteurImposee, _
                                        EpsilonW, DecoupeKSup, DecoupeKInf, _
                                        lCourbe, RCourbure, FyInf, 1, wMax, wMini)

                etq_Extrema.Text = GetStringInUnit(wMini, Enu_TypeVariable.Dimension, 3, 2, True) & " < w < " & GetStringInUnit(wMax, Enu_TypeVariable.Dimension, 3, 2, True)

            ' In alpha mode the bounds are the ratio of spacing to diameter, e/a0.
            Case Me.txt_WAlpha.Name

                DefWCell = Enu_DefinitionEspacement.Alpha
                SpacingImpose = AlphaImpose

                Call EnveloppeAlpha(LongueurD, lProfilIdent, MyBeam.SectionSup, MyBeam.SectionInf, _
                        chk_WDiametre.Checked, DiametreImpose, _
                        chk_WHauteur.Checked, HauteurImposee, _
                        EpsilonW, DecoupeKSup, DecoupeKInf, _
                        lCourbe, RCourbure, FyInf, 1, iMax, iMini)

                ' Formatted as SansDimension with False, so the ratio is displayed without a
                ' length unit.
                etq_Extrema.Text = GetStringInUnit(iMini, Enu_TypeVariable.SansDimension, 3, 2, False) & " < e/a0 < " & GetStringInUnit(iMax, Enu_TypeVariable.SansDimension, 3, 2, False)
        End Select

        ' ----------------------------------
        '   Affichage de l'intervalle de l'espacement
        ' -----------------------------------
        etq_Extrema.Visible = True

        ' ----------------------------------------------------------------
        '   Correction du type de la maille
        ' ----------------------------------------------------------------
        If Me.DefWCell <> DSCo Then
            ' Refreshing only on a real change avoids redrawing colours and tab stops when focus
            ' returns to the same driving field.
            Call MAJ_WCellSpacing()
        End If

        ' ----------------------------------------------------------------
        '   Selection du contenu de la zone de saisie
        ' ----------------------------------------------------------------
        sender.selectall()

        ' -----------------------------------------------------------
        '   Validation de l'option de l'espacement imposé
        ' -----------------------------------------------------------
        Me.chk_WSpacingImpose.Checked = True

    End Sub

#End Region

#Region "Gestion des Clicks"

    ' ------------------------------------------------------------------
    '   cmd_Decoupe_Click : Affichage de la fenêtre de découpe
    ' ------------------------------------------------------------------
    Private Sub cmd_Decoupe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Decoupe.Click

        ' -------------------------------------------------------------------------------
        '    Affichage de la fenêtre de modélisation et de saisie des ouvrertures
        ' -------------------------------------------------------------------------------
        iComWnd = Enu_Fenetre.DecoupeHConstante
        Frm_DrawDecoupe.ShowDialog()
        ' The default instance is disposed after the modal dialog closes, so the next reference to
        ' Frm_DrawDecoupe gets a new form.
        Frm_DrawDecoupe.Dispose()
        iComWnd = Enu_Fenetre.Annuler

    End Sub

    ''' <summary>
    ''' Drawing is done only in img_Main_Paint; this handler just invalidates the picture so that
    ''' paint runs again with the new checkbox state.
    ''' </summary>
    Private Sub chk_AfficherDecoupe_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chk_AfficherDecoupe.CheckedChanged
        ' ------------------------------------------------
        '   Gestion du visuel de la découpe physique
        ' ------------------------------------------------
        Call Me.img_Main.Invalidate()
    End Sub

#End Region

#Region "Gestion de l'affichage GDI"

    Private Sub img_Main_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles img_Main.Paint

        ' --------------------------------
        '   Récupération des dimensions de la picturebox
        ' --------------------------------
        Dim sWi As Single = Me.img_Main.ClientRectangle.Width                      ' Largeur de la fenetre d'affichage
        Dim sHI As Single = Me.img_Main.ClientRectangle.Height                     ' Hauteur de la fenetre d'affichage

        ' --------------------------------------------------
        '   Dessin de la découpe physique de la poutre
        ' --------------------------------------------------
        If Me.chk_AfficherDecoupe.Checked And MyBeam.Ouvertures.Count > 1 Then

            ' One cutting is drawn only when the section references match and the two original
            ' member heights are exactly equal; any difference draws the upper and lower cuttings
            ' separately.
            If lProfilMeme And MyBeam.HMembSupOri = MyBeam.HMembInfOri Then
                ' ----------------------------------------------------------------------
                '   Affichage d'une SEULE découpe si Profils SUP et Inf identiques
                '   Affichage d'une Section avec un SEUL referentiel et avec 1 seule decoupe
                '   Dans le vois des sections commune
                ' ----------------------------------------------------------------------
                Call DrawUneDecoupe(e.Graphics, sWi, sHI, MyBeam)
            Else
                ' ----------------------------------------------------------------------
                '   1. Affichage d'une Section Sup 
                '   2. Affichage de la Section Inf 
                ' ----------------------------------------------------------------------
                Call DrawDeuxDecoupe(e.Graphics, sWi, sHI, MyBeam)
            End If

        Else
            ' -----------------------------------------------
            '   Affichage de la solution seule 
            ' -----------------------------------------------
            Call DrawSolution(e.Graphics, sWi, sHI)

        End If

        '-------------------------
        ' Affichage de la légende sous le schéma
        Dim strLegendeWidth As Single, strLegendeHeight As Single

        ' --------------------------------
        '   Calcul de la dimension de la chaine de caratère 
        ' --------------------------------
        strLegendeWidth = e.Graphics.MeasureString(Me.strLegendeProfil, MyFontCotation).Width
        ' The text is measured so the legend can be centred horizontally and placed on the bottom
        ' edge of the picture. For example, with a width of 600 and text 200 wide, x is 200.
        strLegendeHeight = e.Graphics.MeasureString(Me.strLegendeProfil, MyFontCotation).Height
        ' --------------------------------
        '   Affichage de la chaine de caratère 
        ' --------------------------------
        e.Graphics.DrawString(Me.strLegendeProfil, MyFontCotation, Brushes.Blue, (sWi - strLegendeWidth) / 2, sHI - strLegendeHeight)

    End Sub

    ''' <summary>
    ''' Draws the beam scaled to fit the picture box; the bounds of the drawing come from the beam
    ''' itself.
    ''' </summary>
    Private Sub DrawSolution(ByVal MyGr As Graphics, ByVal sWi As Single, ByVal sHI As Single)
        ' ----------------------------------------------------------------------------
        '       Affichage de la solution si ValideSaisie est défini
        ' ----------------------------------------------------------------------------

        ' --------------------------------
        '   Calcul des paramètres et de l'échelle d'affichage
        ' --------------------------------
        Dim hMini As Single, hMaxi As Single
        Dim xMini As Single, xMaxi As Single
        With Me.MyBeam
            ' Fills the vertical and horizontal bounds of the beam outline by reference; these set
            ' the extent to scale.
            Call .ValeursEnveloppes(hMini, hMaxi, xMini, xMaxi, False)
        End With

        Dim MyAffich As strAffichage
        ' Builds the scale from the origin (xMini, hMini) and the extents of the drawing. For
        ' example, with hMini 0 and hMaxi 500, the height passed is 500.
        MyAffich = GetParametresAffichage(hMini, _
                        xMini, _
                        hMaxi - hMini, _
                        xMaxi - xMini, _
                        sWi, _
                        sHI)

        ' --------------------------------
        '   Affichage de la solution
        ' --------------------------------
        Me.MyBeam.FilledDrawBasic(MyGr, sHI, sWi, MyAffich, False, False, False, False, False, False, True, 0)

    End Sub
#End Region

#Region "Validation de la saisie"

    ''' <summary>
    ''' Checks every solution field and returns True only if all pass. Each check runs as its own
    ''' statement, so every bad field gets its error mark even after an earlier failure. Values that
    ''' pass come back through the ByRef parameters.
    ''' </summary>
    Private Function ValideSaisieSolution(ByRef Portee As Single, _
                     ByRef Diametre As Single, _
                     ByRef Entraxe As Single, _
                     ByRef hMembSup As Single, _
                     ByRef hMembInf As Single, _
                     ByRef sWExt As Single, _
                     ByRef indMontant As Enu_MontantExtremites) As Boolean
        ' ---------------------------------------------------------------------------
        '   ValideSaisieSolution : Contrôle de la saisie des variables de solutions
        ' ---------------------------------------------------------------------------

        ' ----------------------------------------
        '   DECLARATIONS
        ' ----------------------------------------
        Dim Val_OK As Boolean
        ' Starts True, and each check is combined into it with And, so a single failure makes the
        ' whole result False.
        Dim lValide As Boolean = True
        Dim Pas As Single

        ' ----------------------------------------
        '   Controle de la Portée
        ' ----------------------------------------
        Call GestionErreurTextBox(Me.txt_SPortee, Me.tab_ErrP(Enu_Variables.Portee), _
                    PORTEEMINI, True, _
                    PORTEEMAXI, True, kUnitLongueur(indUnitLongueur), _
                    Val_OK, "L", BlocMessage("ERRVALEUR"), _
                    BlocMessage("ERRVALNUM"), _
                    BlocMessage("ERRVALHLIM"), tabUnitLongueur(indUnitLongueur), _
                    Portee)

        lValide = lValide And Val_OK

        ' ----------------------------------------
        '   Control du Diamètre
        ' ----------------------------------------
        Call GestionErreurTextBox(Me.txt_SDiametre, Me.tab_ErrP(Enu_Variables.Diametre), _
                            DIAMETREMINI, True, _
                            0, False, kUnitLongueur(indUnitDimensions), _
                            Val_OK, "a0", BlocMessage("ERRVALEUR"), _
                            BlocMessage("ERRVALNUM"), _
                            BlocMessage("ERRVALHLIM"), tabUnitLongueur(indUnitDimensions), _
                            Diametre)

        ' From this point lValide also includes the span and diameter checks, so a derived spacing
        ' is computed only if all earlier fields are valid.
        lValide = lValide And Val_OK

        ' ----------------------------------------
        '   Controle du pas de structure  
        ' ----------------------------------------
        Select Case Me.DefSCell
            Case Enu_DefinitionEspacement.Alpha
                ' IMPOSITION DU COEF ALPHA  (Espacement / Diamètre)
                Call GestionErreurTextBox(Me.txt_SAlpha, Me.tab_ErrP(Enu_Variables.Alpha), _
                                      ALPHAMINI, True, _
                                      ALPHAMAXI, True, 1, _
                                      Val_OK, "Alpha", BlocMessage("ERRVALEUR"), _
                                      BlocMessage("ERRVALNUM"), _
                                      BlocMessage("ERRVALHLIM"), tabUnitLongueur(indUnitDimensions), _
                                      Pas)

                lValide = lValide And Val_OK

                ' Spacing is the diameter times alpha. For example, a diameter of 300 with alpha
                ' 1.5 gives 450. If any check failed, Entraxe is left as the caller passed it.
                If lValide Then Entraxe = Diametre * Pas

            Case Enu_DefinitionEspacement.Spacing
                ' IMPOSITION DU Spacing  (Espacement) 
                Call GestionErreurTextBox(Me.txt_SSpacing, Me.tab_ErrP(Enu_Variables.Entraxe), _
                                      ALPHAMINI * DIAMETREMINI, True, _
                                      ALPHAMAXI * DIAMETREMAXI, True, kUnitLongueur(indUnitDimensions), _
                                      Val_OK, "a", BlocMessage("ERRVALEUR"), _
                                      BlocMessage("ERRVALNUM"), _
                                      BlocMessage("ERRVALHLIM"), tabUnitLongueur(indUnitDimensions), _
                                      Entraxe)

                lValide = lValide And Val_OK

            Case Enu_DefinitionEspacement.WebPost
                ' IMPOSITION D'UN ESPACEMENT ENTRE MONTANT NORMAUX
                Call GestionErreurTextBox(Me.txt_SMontant, Me.tab_ErrP(Enu_Variables.Montant), _
                                        WMONTANTMINI, True, _
                                        0, False, kUnitLongueur(indUnitDimensions), _
                                        Val_OK, "w", BlocMessage("ERRVALEUR"), _
                                        BlocMessage("ERRVALNUM"), _
                                        BlocMessage("ERRVALHLIM"), tabUnitLongueur(indUnitDimensions), _
                                        Pas)

                lValide = lValide And Val_OK

                ' Spacing is the diameter plus the web-post width. For example, 300 plus 100 gives
                ' 400.
                If lValide Then Entraxe = Diametre + Pas

        End Select

        ' ----------------------------------------------
        '   Contrôle de la hauteur de la solution
        ' ----------------------------------------------
        Call GestionErreurTextBox(Me.txt_SHauteur, Me.tab_ErrP(Enu_Variables.Hauteur), _
                            DecoupeKSup + DIAMETREMINI + DecoupeKInf, True, _
                            MyBeam.SectionSup.Ht + MyBeam.SectionInf.Ht, False, kUnitLongueur(indUnitDimensions), _
                            Val_OK, "Ht", BlocMessage("ERRVALEUR"), _
                            BlocMessage("ERRVALNUM"), _
                            BlocMessage("ERRVALHLIM"), tabUnitLongueur(indUnitDimensions), _
                            Pas)

        lValide = lValide And Val_OK

        ' With identical sections the total height is split evenly. For example, a height of 600
        ' gives 300 for each member.
        If lProfilIdent Then
            hMembSup = Pas / 2
            hMembInf = Pas / 2
        Else : ' -------------------------------------------
            '   Saisie particularisée si section différente
            ' -------------------------------------------

            Call GestionErreurTextBox(Me.txt_SHMembSup, Me.tab_ErrP(Enu_Variables.Hauteur), _
                                DecoupeKSup + DIAMETREMINI / 2, True, _
                                MyBeam.SectionSup.Ht, False, kUnitLongueur(indUnitDimensions), _
                                Val_OK, "Hm,top", BlocMessage("ERRVALEUR"), _
                                BlocMessage("ERRVALNUM"), _
                                BlocMessage("ERRVALHLIM"), tabUnitLongueur(indUnitDimensions), _
                               hMembSup)

            lValide = lValide And Val_OK

            Call GestionErreurTextBox(Me.txt_SHMembInf, Me.tab_ErrP(Enu_Variables.Hauteur), _
                                DecoupeKInf + DIAMETREMINI / 2, True, _
                                MyBeam.SectionInf.Ht, False, kUnitLongueur(indUnitDimensions), _
                                Val_OK, "Hm,bot", BlocMessage("ERRVALEUR"), _
                                BlocMessage("ERRVALNUM"), _
                                BlocMessage("ERRVALHLIM"), tabUnitLongueur(indUnitDimensions), _
                                hMembInf)

            lValide = lValide And Val_OK
        End If

        ' ---------------------------------
        '   Pas de montant d'extremité
        ' ---------------------------------
        indMontant = Enu_MontantExtremites.MontantsEgaux

        ' ---------------------------------
        '   Contrôle de l'option wExtrémité
        ' ---------------------------------
        If Me.opt_SLeftEndImposed.Checked Then
            ' ---------------------------------
            '   Control de WExtMini
            ' ---------------------------------
            indMontant = Enu_MontantExtremites.MontantOrigineImpose
            ' The imposed end web-post must be at least the minimum web-post width; no upper value
            ' is active here (0 with False).
            Call GestionErreurTextBox(Me.txt_SEndLeft, Me.tab_ErrP(Enu_Variables.MontantOrigine), _
                                  WMONTANTMINI, True, 0, False, kUnitLongueur(indUnitDimensions), _
                                  Val_OK, "w0", BlocMessage("ERRVALEUR"), _
                                  BlocMessage("ERRVALNUM"), _
                                  BlocMessage("ERRVALHLIM"), tabUnitLongueur(indUnitDimensions), _
                                  sWExt)

            lValide = lValide And Val_OK

        End If

        ' Checked after the left option and writing the same sWExt and indMontant, so if both
        ' options were set, the right-end values would be the ones returned.
        If Me.opt_SRightEndImposed.Checked Then
            ' ---------------------------------
            '   Control de WExtMini
            ' ---------------------------------
            indMontant = Enu_MontantExtremites.MontantExtremiteImpose
            Call GestionErreurTextBox(Me.txt_SEndRight, Me.tab_ErrP(Enu_Variables.MontantExtremite), _
                                  WMONTANTMINI, True, 0, False, kUnitLongueur(indUnitDimensions), _
                                  Val_OK, "wn", BlocMessage("ERRVALEUR"), _
                                  BlocMessage("ERRVALNUM"), _
                                  BlocMessage("ERRVALHLIM"), tabUnitLongueur(indUnitDimensions), _
                                  sWExt)

            lValide = lValide And Val_OK

        End If


        Return lValide
    End Function
#End Region

    ' --------------------------------------------------------------------------------
    '   txt_WDiametre_Enter :   Gestion des évènements Enter de la zone
    '               de saisie définissant le Diamètre de la maille
    '
    ' --------------------------------------------------------------------------------
    Private Sub txt_WDiametre_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_WDiametre.Enter


        ' -----------------------------------
        '   Switch automatique du radiobouton
        ' -----------------------------------
        Me.chk_WDiametre.Checked = True

        ' -------------------------------------------------
        '   Déclaration des variables locales
        ' -------------------------------------------------
        Dim diamMax As Single, DiamMini As Single
        Dim lHauteurImpose As Boolean, lSpacingImpose As Boolean
        Dim MySens As Double

        ' ----------------------------------------
        '   Chargement des variables
        ' ----------------------------------------
        lHauteurImpose = Me.chk_WHauteur.Checked
        lSpacingImpose = Me.chk_WSpacingImpose.Checked

        ' Passed where the other envelope calls pass the literal 1.
        MySens = 1

        ' -----------------------------------------
        '   Affichage de la zone de message
        '   Patientez ...
        ' -----------------------------------------
        etq_Extrema.Text = strWait & " ..."
        etq_Extrema.Visible = True
        Application.DoEvents()
        ' ----------------------------------------
        '   Calcul de l'enveloppe de solution
        ' ----------------------------------------
        Call EnveloppeDiametre(LongueurD, lProfilIdent, MyBeam.SectionSup, MyBeam.SectionInf, _
                    lHauteurImpose, HauteurImposee, _
                    lSpacingImpose, SpacingImpose, DefWCell, EpsilonW, DecoupeKSup, DecoupeKInf, _
                    lCourbe, RCourbure, FyInf, MySens, _
                    DiamMini, diamMax)

        ' The two bounds returned by EnveloppeDiametre are shown around the a0 symbol with five
        ' significant digits and units.
        etq_Extrema.Text = GetStringInUnit(diamMax + 0, Enu_TypeVariable.Dimension, 5, 3, True) & " < a0 < " & GetStringInUnit(DiamMini - 0, Enu_TypeVariable.Dimension, 5, 3, True)

    End Sub



    ' ------------------------------------------------------------------------
    '   ZoneSaisie_Leave : Gestion de l'affichage des enveloppes de solution
    ' ------------------------------------------------------------------------  
    Private Sub ZoneSaisie_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_WDiametre.Leave, txt_WHauteur.Leave, _
                       txt_WAlpha.Leave, txt_WSpacing.Leave, txt_WMontant.Leave, txt_WRayon.Leave
        ' ------------------------------
        '   Effaçage de l'enveloppe de solution
        ' ------------------------------  
        Me.etq_Extrema.Text = ""

        ' ----------------------------------
        '   Effacage de la zone de message
        ' ----------------------------------
        Me.etq_Extrema.Visible = False

    End Sub

    ' ----------------------------------------------------------------
    '   txt_WHauteur_Enter : Gestion des évènements Enter de la zone
    '               de saisie définissant la hauteur de la maille
    '
    ' ----------------------------------------------------------------
    Private Sub txt_WHauteur_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_WHauteur.Enter


        ' Entering the height box marks the height as imposed, so the spacing and diameter
        ' envelopes treat HauteurImposee as fixed.
        Me.chk_WHauteur.Checked = True

        etq_Extrema.Text = strWait & " ..."
        etq_Extrema.Visible = True
        Application.DoEvents()
        ' -----------------------------------------------
        '   Calcul de l'enveloppe de solution selon Hauteur
        ' -----------------------------------------------  
        Dim hMaxi As Single, hMini As Single                ' Position verticale max min
        ' The diameter and spacing limits are applied only if their checkboxes are set.
        ' SpacingImpose is read according to DefWCell.
        Call EnveloppeHauteur(LongueurD, lProfilIdent, MyBeam.SectionSup, MyBeam.SectionInf, Me.chk_WDiametre.Checked, DiametreImpose, Me.chk_WSpacingImpose.Checked, Me.SpacingImpose, Me.DefWCell, EpsilonW, DecoupeKSup, DecoupeKInf, _
                    lCourbe, RCourbure, FyInf, 1, _
                    hMaxi, hMini)

        etq_Extrema.Text = GetStringInUnit(hMini, Enu_TypeVariable.Dimension, 5, 3, True) & " < Ht < " & GetStringInUnit(hMaxi, Enu_TypeVariable.Dimension, 5, 3, True)
        etq_Extrema.Visible = True


    End Sub

    Private Sub txt_WRayon_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_WRayon.Enter
        ' Suppression des saisies de rayons

    End Sub

    ' ------------------------------------------------------------------------
    '   txt_WDiametre_TextChanged : Validation de la valeur du Diamètre
    '               en mode wizard et effacement des solutions
    ' ------------------------------------------------------------------------
    Private Sub txt_WDiametre_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_WDiametre.TextChanged

        ' Skipped during setup, so filling the box programmatically does not clear solutions.
        If lBuild Then Exit Sub
        ' -----------------------------------------------------------
        '   Validation de la longueurD: gestion de l'errorProvider
        '   :Utilisation de ValideSaisieTextBox
        ' ----------------------------------------------------------- 
        Dim iErreur As Integer
        Dim MyNewValue As Double        ' Nouvelle valeur de la longueur validée uniquement si iErreur est nul

        ' --------------------------------
        '   Verification de la zone de saisie : retour dans la variable MyNewValue 
        '   de la valeur numérique
        '
        '   Appel de la fonction de validation ValideSaisieTextBox
        ' --------------------------------
        iErreur = ValideSaisieTextBox(sender, True, _
                           DIAMINI / kUnitLongueur(indUnitDimensions), True, _
                           DIAMAXI / kUnitLongueur(indUnitDimensions), _
                           MyNewValue _
                           )

        ' --------------------------------
        '   Couleur de mise en avant de la valeur litigieuse
        ' --------------------------------
        If iErreur <> 0 Then
            ' A rejected value only changes colour; DiametreImpose keeps its last accepted value.
            sender.ForeColor = ColorError.Couleur
        Else
            ' --------------------------------
            '   Couleur de la valeur correcte
            ' --------------------------------
            sender.forecolor = ColorOK.Couleur
            ' --------------------------------
            '   Mise à jour des variables
            ' --------------------------------
            Select Case sender.name
                ' Only txt_WDiametre is wired to this handler, so this case always matches when
                ' the value is valid.
                Case Me.txt_WDiametre.Name
                    Me.tab_ErrP.Item(Enu_Variables.Diametre).SetError(Me.txt_WDiametre, "")
                    ' Converted back to internal units. With a factor of 10, an entry of 25 is
                    ' stored as 250.
                    Me.DiametreImpose = MyNewValue * kUnitLongueur(indUnitDimensions)
                    ' Runs only after a new diameter has been accepted and stored.
                    Call EffaceWSolutions()
            End Select
        End If

    End Sub

    ' ------------------------------------------------------------------------
    '   txt_WHauteur_TextChanged : Control de la cohérence entre les hauteurs en 
    '                  mode wizard  et les dimensions des materiaux
    '
    ' ------------------------------------------------------------------------
    Private Sub txt_WHauteur_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_WHauteur.TextChanged

        ' Skipped during setup, for the same reason as the diameter box.
        If lBuild Then Exit Sub

        ' -----------------------------------------------------------
        '   Validation de la longueurD: gestion de l'errorProvider
        '   :Utilisation de ValideSaisieTextBox
        ' ----------------------------------------------------------- 
        Dim iErreur As Integer
        Dim MyNewValue As Double        ' Nouvelle valeur de la longueur validée uniquement si iErreur est nul

        ' --------------------------------
        '   Verification de la zone de saisie : retour dans la variable MyNewValue 
        '   de la valeur numérique
        '
        '   Appel de la fonction de validation ValideSaisieTextBox
        ' --------------------------------
        iErreur = ValideSaisieTextBox(sender, True, _
                                HMINI / kUnitLongueur(indUnitDimensions), True, _
                                HMAXI / kUnitLongueur(indUnitDimensions), _
                                MyNewValue _
                                )


        ' --------------------------------
        '   Couleur de mise en avant de la valeur litigieuse
        ' --------------------------------
        If iErreur <> 0 Then
            ' A rejected height only changes colour; HauteurImposee keeps its last accepted value.
            sender.ForeColor = ColorError.Couleur
        Else : ' ----------------------------------
            '   Couleur de la valeur correcte
            ' ----------------------------------
            sender.forecolor = ColorOK.Couleur

            ' -------------------------
            '   Mise à jour des variables
            ' -------------------------
            Select Case sender.name
                Case Me.txt_WHauteur.Name

                    ' Clears only the Hauteur provider's mark on this box; the same provider also
                    ' reports the solution height fields.
                    Me.tab_ErrP.Item(Enu_Variables.Hauteur).SetError(Me.txt_WHauteur, "")
                    ' Stored in internal units, like the diameter: the display value is multiplied
                    ' by the same unit factor.
                    Me.HauteurImposee = MyNewValue * kUnitLongueur(indUnitDimensions)
                    Call EffaceWSolutions()
            End Select
        End If

    End Sub

End Class
