Imports System.Math
Imports System.Windows.Forms.TextBox
Imports System.ComponentModel
Imports Outils.LinqExt

Partial Public Class Frm_DecoupeHVariable
    Inherits System.Windows.Forms.Form

#Region "declarations Propres à la fenêtre"



#End Region

    ' Affectation des items Langue
    Private Sub GestionLangue()
        ' Every label text comes from the "#FRMDECOUPEHVARIABLE" block of the language file,
        ' loaded into ColLang by key. A key missing from that block makes Item throw, which the
        ' Catch reports; labels after the failing key then keep their designer text.
        Dim ColLang As New Dictionary(Of String, String)
        Dim Lang As New cls_LinesOfFile(FileACB.Langue, "#FRMDECOUPEHVARIABLE")
        Lang.CreationBloc(ColLang)
        Try
            Me.Text = ColLang.Item("TITLE")
            'FormComponents
            cmd_Valider.Text = ColLang.Item("OK")
            cmd_Annuler.Text = ColLang.Item("CANCEL")
            cmd_Precedent.Text = "< " & ColLang.Item("PREVIOUS")
            cmd_Decoupe.Text = ColLang.Item("DRAWCUTTING")
            chk_AfficherDecoupe.Text = ColLang.Item("DRAWCUTTING")

            ' Onglets Assistance et Solution
            Tab_Assistance.Text = ColLang.Item("TABWIZARD")
            Tab_Solution.Text = ColLang.Item("TABSOL")

            grp_WDimensions.Text = ColLang.Item("GRPDIM")
            grp_SDimensions.Text = ColLang.Item("GRPDIM")
            etq_WPortee.Text = ColLang.Item("SPANLENGTH")
            etq_WHauteurO.Text = ColLang.Item("LEFTHEIGTH")
            etq_SPortee.Text = ColLang.Item("SPANLENGTH")
            etq_SHauteurO.Text = ColLang.Item("LEFTHEIGTH")
            ' lMonoPente is read here and decides whether the second height is labelled as the
            ' right end or as mid-span. It must already hold the current beam's shape when this
            ' method runs; InitialisationFenetre sets it from MyBeam.Type.
            If lMonoPente Then
                etq_WHauteurE.Text = ColLang.Item("RIGHTHEIGTH")
                etq_SHauteurE.Text = ColLang.Item("RIGHTHEIGTH")
            Else
                etq_WHauteurE.Text = ColLang.Item("MIDHEIGTH")
                etq_SHauteurE.Text = ColLang.Item("MIDHEIGTH")
            End If

            grp_WTypeDecoupe.Text = ColLang.Item("TYPEDIA")
            opt_DiametreConstant.Text = ColLang.Item("CONSTDIAMETER")
            opt_HauteurTeConstante.Text = ColLang.Item("CONSTTEE")
            cmd_Chercher.Text = ColLang.Item("SEARCH")

            etq_WNombreSolutions.Text = ColLang.Item("NUMBERSOL") ' "Nombre de solutions :"
            grp_WOptions.Text = ColLang.Item("OPTIONS") ' "Options"
            chk_Options.Text = ColLang.Item("IMPOPTIONS") ' "Imposer des options"
            opt_EntraxeImpose.Text = ColLang.Item("SPACING") ' "Entraxe imposé :"
            opt_WAlphaImpose.Text = ColLang.Item("RATIO") '"Rapport alpha imposé :"
            opt_DiametreImpose.Text = ColLang.Item("DIAMETER") '"Diamètre imposé :"

            '
            ' Grille de solutions
            '
            grp_SOuvertures.Text = ColLang.Item("GRPCELLS") ' "Ouvertures"
            etq_SEntraxe.Text = ColLang.Item("CSPACING") ' "Entraxe espace int.:"
            opt_SDiametreConstant.Text = ColLang.Item("CTEDIAMETER") '"Diamètre constant"
            opt_SDiametreVariable.Text = ColLang.Item("VARDIAMETER") '"Diamètre variable"
            etq_SDiametreO.Text = ColLang.Item("CDIAMETERL") '"D.Extrémité gauche :"
            ' The second-diameter label follows the same single-slope versus mid-span split as the
            ' height labels.
            If lMonoPente Then
                etq_SDiametreE.Text = ColLang.Item("CDIAMETERR") '"D.Extrémité droite :"
            Else
                etq_SDiametreE.Text = ColLang.Item("CDIAMETERM") '"D.Extrémité milieu :"
            End If
            etq_SDiametre.Text = ColLang.Item("CDIAMETER")
            grp_SMontantsExtremites.Text = ColLang.Item("GRPENDPOSTS") ' "Montants d'extrémité"
            opt_SEndSymetric.Text = ColLang.Item("SAMEW") '"Montants gauche et droit identiques w="
            opt_SLeftEndImposed.Text = ColLang.Item("IMPOSEDLEFT") ' "Montant gauche imposé :"
            etq_SEndSymetric.Text = ColLang.Item("ENDPW") ' "w = d"
            etq_SEndLeft.Text = ColLang.Item("ENDPWLEFT") ' " Montant d'extrémité gauche w0="
            ' On a beam that is not single-slope, only the option caption switches to the mid-span
            ' key. The end-post label keeps the right-end key in both branches.
            If lMonoPente Then
                opt_SRightEndImposed.Text = ColLang.Item("IMPOSEDRIGHT") '"Montant droit imposé :"
                etq_SEndRight.Text = ColLang.Item("ENDPWRIGHT") ' " Montant d'extrémité droite w="
            Else
                opt_SRightEndImposed.Text = ColLang.Item("IMPOSEDMID")
                etq_SEndRight.Text = ColLang.Item("ENDPWRIGHT")
            End If
            grp_Solution.Text = ColLang.Item("GRPSOLUTION") ' "Solution"
            etq_SMasse.Text = ColLang.Item("SMASSE") ' "Masse des cellules"
            etq_SNombreO.Text = ColLang.Item("SNUMBER") ' "Nombre d'ouvertures total :"

            'Paramètres de decoupe
            grp_SDecoupe.Text = ColLang.Item("GRPSCUTTING") ' "Paramètres de découpe"
            etq_SLongueurInitiale.Text = ColLang.Item("CUTLINITIAL") ' "Longueur initiale requise :"
            etq_STraitDecoupe.Text = ColLang.Item("CUTBW") ' "Trait de découpe bw :"
            etq_SHauteurTe.Text = ColLang.Item("CUTHTEE") ' "Hauteur d'âme te :"
            etq_SInclinaison.Text = ColLang.Item("CUTANGLE") ' "Inclinaison âme al. :"
            etq_SInclinaisonSemelle.Text = ColLang.Item("CUTANGLEFLANGE") ' "Inclinaison semelle al. :"

            ' These strings are kept in fields instead of being written to a control. Other code
            ' can then show the count, OK/Next and no-solution messages later without rereading
            ' the language file.
            strNombreSolutions = ColLang.Item("NUMBERSOL")
            strOK = ColLang.Item("OK")
            strNext = ColLang.Item("NEXT") & " >"
            strNoSolution = ColLang.Item("NOSOLUTION")
            ' The profile caption combines the translated prefix with the range and label of
            ' MyBeam.SectionSup, so MyBeam must be loaded before this line runs.
            strProfil = ColLang.Item("BASEPROFIL") & " : " & MyBeam.SectionSup.Gamme & " - " & MyBeam.SectionSup.Etiquette

            strBeamDiaConstant = ColLang.Item("BEAMDIACTE")
            strBeamDiaVariable = ColLang.Item("BEAMDIAVAR")
            ' The caption for the diameter type copies whichever solution radio button is checked
            ' when this runs; it does not change later unless other code sets it again.
            If opt_SDiametreConstant.Checked = True Then
                etq_SExtType.Text = strBeamDiaConstant
            Else
                etq_SExtType.Text = strBeamDiaVariable
            End If
            etq_SExtAll_Comment.Text = ColLang.Item("EXTREMAPARAM")
            etq_SExtAbsolu_Comment.Text = ColLang.Item("EXTREMAGENERAL")
            strModify = ColLang.Item("MODIFY")
            strModifyHeights = ColLang.Item("MODIFYHEIGHTS")
            strModifyParameters = ColLang.Item("MODIFYPARAM")
            strNoSolutionExt = ColLang.Item("NOSOLUTIONEXT")

        Catch ex As Exception
            GestionErreursACB(Me.Name, "GestionLangue", "Probleme dans la lecture des champs langue")
        End Try

        ' This sits outside the Try, so the validate button is labelled from the wizard flag
        ' whatever happened to the labels above. In a wizard it reads "Next >"; otherwise it reads
        ' OK.
        If lWizard = True Then
            cmd_Valider.Text = strNext
        Else
            cmd_Valider.Text = strOK
        End If

        ' Both the dictionary and the file lines are cleared once the labels are assigned, because
        ' this method is their only user.
        ColLang.Clear()
        Lang.Lines.Clear()

    End Sub

    ''' <summary>
    ''' lBuild is held True while controls are filled so that the flag marks a build in progress,
    ''' and it is cleared only on the last line. The order of the steps matters: the beam and its
    ''' shape are loaded first, then the derived limits, then the display.
    ''' </summary>
    Private Sub InitialisationFenetre()
        lBuild = True

        Me.Icon = Frm_LorlaZo.Icon

        ' On entry, iComWnd carries the caller's request, and any value other than Nulle means the
        ' form runs as a wizard step. It is then reset to Annuler, so closing the window by any
        ' path other than OK or Previous reports a cancel.
        lWizard = (iComWnd <> Enu_Fenetre.Nulle)
        iComWnd = Enu_Fenetre.Annuler

        HelpProvider.HelpNamespace = FileACB.Help

        cmd_Precedent.Visible = lWizard
        cmd_Decoupe.Visible = InfoACB.lExpert
        img_Expert.Visible = InfoACB.lExpert
        chk_AfficherDecoupe.Visible = InfoACB.lExpert
        chk_AfficherDecoupe.Checked = False
        etq_Extrema.Visible = False
        etq_SExtAll.Visible = False
        AfficherTousSExtrema(False, False)

        ' The default input colour is captured from an editable box before the read-only boxes
        ' below are repainted with ColorFixe.
        ColorSaisie = txt_WHauteur0.BackColor

        ' MyBeam is loaded from the beam being edited, tabPoutres(iPoutreEnCours). Edits stay in
        ' MyBeam until TransfertSaisie runs from OK or Previous.
        MyBeam.TransfertFrom(tabPoutres(iPoutreEnCours))
        ' Type 2 is treated as single-slope. kOuv is 1 for that shape and 2 otherwise, matching
        ' the halving of the opening count used elsewhere for the other shapes.
        lMonoPente = (MyBeam.Type = 2)

        If lMonoPente Then
            kOuv = 1
        Else
            kOuv = 2
        End If

        ' DecoupeK is the larger of two clearances measured from the flange: DecoupeC plus Tf, or
        ' DecoupeA plus Tf plus the root radius Rc. The height limits are twice DecoupeK and twice
        ' the section depth minus DecoupeK. With Tf 0.01, Rc 0.02, DecoupeC 0.03 and DecoupeA
        ' 0.015, the two clearances are 0.04 and 0.045, so K is 0.045. A 0.5 depth then gives a
        ' minimum of 0.09 and a maximum of 0.91, each divided by the dimension unit factor for
        ' display.
        DecoupeK = Max(DecoupeC + MyBeam.SectionSup.Tf, DecoupeA + MyBeam.SectionSup.Tf + MyBeam.SectionSup.Rc)
        valHMin = 2 * DecoupeK / kUnitLongueur(indUnitDimensions)
        valHMax = 2 * (MyBeam.SectionSup.Ht - DecoupeK) / kUnitLongueur(indUnitDimensions)

        MassePleine = GetMassePleine()
        Dim Fy, Fyw As Single
        MyBeam.LimitesFy(Fy, Fyw)
        ' The larger of the flange and web yield strengths is used, which gives the smaller
        ' factor. For example, with Fy 355 the factor is Sqrt(235/355), about 0.814.
        EpsilonW = Sqrt(235 / Max(Fy, Fyw))

        grp_Dessin.Text = ""
        etq_WUnitPortee.Text = tabUnitLongueur(indUnitLongueur)
        etq_WUnitHauteurE.Text = tabUnitLongueur(indUnitDimensions)
        etq_WUnitHauteurO.Text = tabUnitLongueur(indUnitDimensions)

        etq_SUnitPortee.Text = tabUnitLongueur(indUnitLongueur)
        etq_SUnitHauteurE.Text = tabUnitLongueur(indUnitDimensions)
        etq_SUnitHauteurO.Text = tabUnitLongueur(indUnitDimensions)

        etq_WUnitEntraxe.Text = tabUnitLongueur(indUnitDimensions)
        etq_WUnitDiametre.Text = tabUnitLongueur(indUnitDimensions)
        ' The grid columns are sized from Grid_Solutions.Width, so the grid must already have its
        ' designer size at this point.
        PrepareGrilleSolutions()

        opt_EntraxeImpose.Checked = True
        chk_Options.Checked = False

        etq_SUnitDiametre.Text = tabUnitLongueur(indUnitDimensions)
        etq_SUnitDiametreE.Text = tabUnitLongueur(indUnitDimensions)
        etq_SUnitDiametreO.Text = tabUnitLongueur(indUnitDimensions)
        etq_SUnitEndLeft.Text = tabUnitLongueur(indUnitDimensions)
        etq_SUnitEndRight.Text = tabUnitLongueur(indUnitDimensions)
        etq_SUnitEndSymetric.Text = tabUnitLongueur(indUnitDimensions)
        etq_SUnitEntraxe.Text = tabUnitLongueur(indUnitDimensions)
        etq_SUnitLongueurInitiale.Text = tabUnitLongueur(indUnitLongueur)
        etq_SUnitTraitDecoupe.Text = tabUnitLongueur(indUnitDimensions)
        etq_SUnitHauteurTe.Text = tabUnitLongueur(indUnitDimensions)
        etq_SUnitInclinaison.Text = "°"
        etq_SUnitInclinaisonSemelle.Text = "°"
        etq_SUnitMasse.Text = "kg"

        ' These boxes only display results computed elsewhere, so they are locked and greyed. Span
        ' is locked too, because it comes from the beam and cannot be edited here.
        txt_SEndSymetric.ReadOnly = True
        txt_SEndSymetric.BackColor = ColorFixe.Couleur
        txt_SMasse.ReadOnly = True
        txt_SMasse.BackColor = ColorFixe.Couleur
        txt_SNombreO.ReadOnly = True
        txt_SNombreO.BackColor = ColorFixe.Couleur
        txt_SLongueurInitiale.ReadOnly = True
        txt_SLongueurInitiale.BackColor = ColorFixe.Couleur
        txt_STraitDecoupe.ReadOnly = True
        txt_STraitDecoupe.BackColor = ColorFixe.Couleur
        txt_SHauteurTe.ReadOnly = True
        txt_SHauteurTe.BackColor = ColorFixe.Couleur
        txt_SInclinaison.ReadOnly = True
        txt_SInclinaison.BackColor = ColorFixe.Couleur
        txt_SInclinaisonSemelle.ReadOnly = True
        txt_SInclinaisonSemelle.BackColor = ColorFixe.Couleur

        txt_WPortee.ReadOnly = True
        txt_WPortee.BackColor = ColorFixe.Couleur
        txt_SPortee.ReadOnly = True
        txt_SPortee.BackColor = ColorFixe.Couleur


        AffichageTabAssistance()

        AffichageTabSolution()

        ' AffichageTabSolution ends by setting lBuild to False, so the flag is raised again for
        ' the remaining setup.
        lBuild = True

        ' Constant diameter is the default on the wizard tab; AffichagePoutreDefinie below
        ' switches it to constant tee height when the existing openings differ in diameter.
        opt_DiametreConstant.Checked = True

        ' Each input variable gets its own ErrorProvider. Both tabs share the span, heights and
        ' diameter providers, and the Prepare routines bind them to that tab's text boxes.
        tab_ErrP.Add(Enu_Variables.Portee, New ErrorProvider)
        tab_ErrP.Add(Enu_Variables.HauteurO, New ErrorProvider)
        tab_ErrP.Add(Enu_Variables.HauteurE, New ErrorProvider)
        tab_ErrP.Add(Enu_Variables.Alpha, New ErrorProvider)
        tab_ErrP.Add(Enu_Variables.Diametre, New ErrorProvider)
        tab_ErrP.Add(Enu_Variables.Diametre0, New ErrorProvider)
        tab_ErrP.Add(Enu_Variables.DiametreE, New ErrorProvider)
        tab_ErrP.Add(Enu_Variables.Entraxe, New ErrorProvider)
        tab_ErrP.Add(Enu_Variables.MontantOrigine, New ErrorProvider)
        tab_ErrP.Add(Enu_Variables.MontantExtremite, New ErrorProvider)

        ' The wizard tab opens for a beam without openings, a new beam, or any wizard run;
        ' otherwise the solution tab opens. The Or operator evaluates every condition, with no
        ' short-circuit.
        If tabPoutres(iPoutreEnCours).Ouvertures.Count = 0 Or tabPoutres(iPoutreEnCours).NouvellePoutre Or lWizard = True Then
            TabControl1.SelectedTab = Tab_Assistance
            PreparationErrorProvidersAssistance()
        Else
            TabControl1.SelectedTab = Tab_Solution
            PreparationErrorProvidersSolution()
        End If
        ' The wizard tab's error providers are prepared again only when the wizard tab was selected above.
        If TabControl1.SelectedTab Is Tab_Assistance Then PreparationErrorProvidersAssistance()
        AffichagePoutreDefinie()
        MAJ_OptSLargeurMontant()
        ' The tab index remembered from the last close, saved by every button, is applied after
        ' the choice above, so it is the value that finally selects the tab.
        TabControl1.SelectedIndex = LastIndexWindow.DecoupeHVariable
        lBuild = False
    End Sub


    ''' <summary>
    ''' The wizard and solution fields are filled from the beam's existing openings, and the imposed
    ''' values a new search starts from are seeded from them. Nothing is done when there are no
    ''' openings.
    ''' </summary>
    Private Sub AffichagePoutreDefinie()
        If Not MyBeam.Ouvertures.Count <> 0 Then
            Exit Sub
        End If
        Dim epsilon As Double
        ' The tolerance is relative to the first diameter: a 0.3 diameter gives 0.000003.
        epsilon = MyBeam.Ouvertures(0).Diametre / 100000
        'epsilon: précision

        Dim Vconst As Boolean
        Dim nMonOuv As Integer
        ' On a beam that is not single-slope, only the first half of the list, from the left end
        ' to mid-span, is compared. The half-count comes from Count/2 converted to Integer; for
        ' example, 10 openings give 5, so the index compared is 4.
        If lMonoPente Then
            nMonOuv = MyBeam.Ouvertures.Count
        Else
            nMonOuv = MyBeam.Ouvertures.Count / 2
        End If
        ' The diameter counts as constant when the first opening and the last opening of that half
        ' agree within the tolerance.
        Vconst = (Abs(MyBeam.Ouvertures(0).Diametre - MyBeam.Ouvertures(nMonOuv - 1).Diametre) < epsilon)

        lBuild = True
        txt_WEntraxe.Text = GetStringNoUnit(MyBeam.Espacement, Enu_TypeVariable.Dimension)

        Dim alpha As Double
        ' Alpha is spacing over diameter: spacing 0.45 with diameter 0.3 gives 1.50 after the
        ' "0.00" format.
        alpha = MyBeam.Espacement / MyBeam.Ouvertures(0).Diametre

        txt_WDiametre.Text = GetStringNoUnit(MyBeam.Ouvertures(0).Diametre, Enu_TypeVariable.Dimension)
        txt_WAlphaImpose.Text = Format(alpha, "0.00")

        If Vconst Then
            opt_DiametreConstant.Checked = True ' otherwise False as default
            opt_SDiametreConstant.Checked = True
        Else
            opt_HauteurTeConstante.Checked = True ' otherwise False as default
            opt_SDiametreVariable.Checked = True
        End If
        txt_SDiametre.Text = GetStringInUnit(MyBeam.Ouvertures(0).Diametre, Enu_TypeVariable.Dimension, 4, 3, False)

        txt_SDiametreO.Text = GetStringInUnit(MyBeam.Ouvertures(0).Diametre, Enu_TypeVariable.Dimension, 4, 3, False)

        txt_SDiametreE.Text = GetStringInUnit(MyBeam.Ouvertures(nMonOuv - 1).Diametre, Enu_TypeVariable.Dimension, 4, 3, False)
        txt_SEntraxe.Text = GetStringInUnit(MyBeam.Espacement, Enu_TypeVariable.Dimension, 4, 3, False)

        ' The current geometry becomes the imposed spacing, diameter and ratio. The end diameters,
        ' first and last of the half, are copied for the solution tab.
        EntraxeImpose = MyBeam.Espacement
        DiametreImpose = MyBeam.Ouvertures(0).Diametre
        AlphaImpose = alpha
        EntraxeS = EntraxeImpose
        DiaSExt = MyBeam.Ouvertures(nMonOuv - 1).Diametre
        DiaSOri = MyBeam.Ouvertures(0).Diametre
    End Sub

    Private Sub AffichageTabAssistance()

        txt_WPortee.Text = GetStringNoUnit(MyBeam.PorteeH, Enu_TypeVariable.Longueur)
        txt_WHauteur0.Text = GetStringNoUnit(MyBeam.HauteurOri, Enu_TypeVariable.Dimension)
        txt_WHauteurE.Text = GetStringNoUnit(MyBeam.HauteurExt, Enu_TypeVariable.Dimension)

    End Sub

    ''' <summary>
    ''' The solution tab is shown from MyBeam: heights and spacing first, then diameter mode and
    ''' end-post widths inferred from the first and last openings of one half, and finally the
    ''' solution display or its clearing.
    ''' </summary>
    Private Sub AffichageTabSolution()


        lBuild = True

        txt_SPortee.Text = GetStringNoUnit(MyBeam.PorteeH, Enu_TypeVariable.Longueur)
        txt_SHauteurO.Text = GetStringNoUnit(MyBeam.HauteurOri, Enu_TypeVariable.Dimension)
        txt_SHauteurE.Text = GetStringNoUnit(MyBeam.HauteurExt, Enu_TypeVariable.Dimension)
        txt_SEntraxe.Text = GetStringNoUnit(MyBeam.Espacement, Enu_TypeVariable.Dimension)

        Dim MontantOrigine As Single
        Dim iNumber As Integer

        ' Type 3 splits the openings and the span in half, and every other type uses the whole
        ' list and full span. MontantOrigine is the horizontal run used for the slope angle.
        If MyBeam.Type = 3 Then
            iNumber = MyBeam.Ouvertures.Count / 2
            MontantOrigine = MyBeam.PorteeH / 2
        Else
            iNumber = MyBeam.Ouvertures.Count
            MontantOrigine = MyBeam.PorteeH
        End If

        If iNumber > 0 Then

            ' Unlike AffichagePoutreDefinie, this test uses exact equality, with no tolerance. In
            ' the constant case, both end boxes are blanked and DiaSExt equals DiaSOri.
            If MyBeam.Ouvertures(0).Diametre = MyBeam.Ouvertures(iNumber - 1).Diametre Then
                opt_SDiametreConstant.Checked = True
                txt_SDiametreE.Text = ""
                txt_SDiametreO.Text = ""
                txt_SDiametre.Text = GetStringNoUnit(MyBeam.Ouvertures(0).Diametre, Enu_TypeVariable.Dimension)
                DiaSOri = MyBeam.Ouvertures(0).Diametre
                DiaSExt = DiaSOri
            Else
                opt_SDiametreVariable.Checked = True
                txt_SDiametre.Text = ""
                txt_SDiametreO.Text = GetStringNoUnit(MyBeam.Ouvertures(0).Diametre, Enu_TypeVariable.Dimension)
                txt_SDiametreE.Text = GetStringNoUnit(MyBeam.Ouvertures(iNumber - 1).Diametre, Enu_TypeVariable.Dimension)
                DiaSOri = MyBeam.Ouvertures(0).Diametre
                DiaSExt = MyBeam.Ouvertures(iNumber - 1).Diametre
            End If

            ' On propose un montant identique à droite et à gauche
            Dim teta As Double
            Dim cte As Double
            Dim wd, wg, w0 As Single
            Dim WMONTANTMINI_M As Single
            ' teta is half the angle of the height change over the run. Dividing a horizontal
            ' distance by Cos(teta) lengthens it along that half angle. For example, heights 0.6
            ' and 0.4 over a run of 10 give Atan(0.02)/2, about 0.01 rad, so cte is about 0.99995.
            teta = Atan(Abs(MyBeam.HauteurOri - MyBeam.HauteurExt) / MontantOrigine) / 2
            cte = Cos(teta)
            WMONTANTMINI_M = WMONTANTMINI / 100
            If lMonoPente Then
                ' End-post width is the distance from the support to the first centre, adjusted by
                ' cte, minus half its diameter. Centre 0.4 with diameter 0.3 gives about 0.25. The
                ' right post is measured the same way from the far end of the span.
                wg = MyBeam.Ouvertures(0).xPos / cte - MyBeam.Ouvertures(0).Diametre / 2
                wd = (MyBeam.PorteeH - MyBeam.Ouvertures(iNumber - 1).xPos) / cte - MyBeam.Ouvertures(iNumber - 1).Diametre / 2
                ' If the left and right posts differ by less than WMONTANTMINI/100, the symmetric
                ' option is proposed; otherwise the left post is treated as imposed. Both values
                ' are shown in either case.
                If Abs(wg - wd) < WMONTANTMINI_M Then
                    opt_SEndSymetric.Checked = True
                    txt_SEndSymetric.Text = GetStringNoUnit(wg, Enu_TypeVariable.Dimension)
                    txt_SEndLeft.Text = GetStringNoUnit(wg, Enu_TypeVariable.Dimension)
                    txt_SEndRight.Text = GetStringNoUnit(wd, Enu_TypeVariable.Dimension)
                Else
                    opt_SLeftEndImposed.Checked = True
                    txt_SEndSymetric.Text = ""
                    txt_SEndLeft.Text = GetStringNoUnit(wg, Enu_TypeVariable.Dimension)
                    txt_SEndRight.Text = GetStringNoUnit(wd, Enu_TypeVariable.Dimension)
                End If
            Else
                wg = MyBeam.Ouvertures(0).xPos / cte - MyBeam.Ouvertures(0).Diametre / 2
                ' On beams that are not single-slope, the second post w0 is measured back from
                ' mid-span, PorteeH/2, to the last opening of the first half.
                w0 = (MyBeam.PorteeH / 2 - MyBeam.Ouvertures(iNumber - 1).xPos) / cte - MyBeam.Ouvertures(iNumber - 1).Diametre / 2

                If Abs(wg - w0) < WMONTANTMINI_M Then
                    opt_SEndSymetric.Checked = True
                    txt_SEndSymetric.Text = GetStringNoUnit(wg, Enu_TypeVariable.Dimension)
                    txt_SEndLeft.Text = GetStringNoUnit(wg, Enu_TypeVariable.Dimension)
                    txt_SEndRight.Text = GetStringNoUnit(w0, Enu_TypeVariable.Dimension)
                Else
                    opt_SLeftEndImposed.Checked = True
                    txt_SEndSymetric.Text = ""
                    txt_SEndLeft.Text = GetStringNoUnit(wg, Enu_TypeVariable.Dimension)
                    txt_SEndRight.Text = GetStringNoUnit(w0, Enu_TypeVariable.Dimension)
                End If
            End If

        Else
            ' Poutre sans ouverture
            opt_SDiametreConstant.Checked = True
            txt_SDiametre.Text = ""
            txt_SDiametreE.Text = ""
            txt_SDiametreO.Text = ""
            opt_SEndSymetric.Checked = True

        End If

        ' The flag is cleared before the solution is drawn or cleared, so that step runs outside
        ' the build state.
        lBuild = False

        If MyBeam.Ouvertures.Count = 0 Then
            EffaceTabSolution()
        Else
            AfficherMyBeamSolution()
        End If

    End Sub

    ''' <summary>
    ''' The solution grid is styled once. The column width shares add up to 0.975 of the grid width,
    ''' leaving a margin for the border and scroll bar. For example, on a 600-wide grid the index
    ''' column gets 43.5, which becomes 44 on conversion to Integer. Header texts are fixed symbols,
    ''' with only the length unit inserted.
    ''' </summary>
    Private Sub PrepareGrilleSolutions()
        Grid_Solutions.CellBorderStyle = DataGridViewCellBorderStyle.None
        Grid_Solutions.DefaultCellStyle.Padding = New Padding(0)
        Grid_Solutions.Font = New Font(Grid_Solutions.Font.FontFamily, 8, FontStyle.Regular, GraphicsUnit.Point)
        Grid_Solutions.BorderStyle = BorderStyle.Fixed3D
        Grid_Solutions.BackgroundColor = txt_WHauteur0.BackColor
        ' Fixe l'alignement des colonnes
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

        Col_Indice.Width = 0.0725F * Grid_Solutions.Width
        Col_nbOuv.Width = 0.0725F * Grid_Solutions.Width
        Col_wSpacing.Width = 0.13F * Grid_Solutions.Width
        Col_Diametre.Width = 0.155F * Grid_Solutions.Width
        Col_Masse.Width = 0.13F * Grid_Solutions.Width
        Col_wMontant.Width = 0.155F * Grid_Solutions.Width
        Col_Alpha.Width = 0.13F * Grid_Solutions.Width
        Col_HTotale.Width = 0.13F * Grid_Solutions.Width

        Col_Indice.DefaultCellStyle.ForeColor = Color.Blue

        Col_Indice.HeaderText = "n°"
        Col_Diametre.HeaderText = "a0 (" & tabUnitLongueur(indUnitDimensions) & ")"
        Col_HTotale.HeaderText = "Eta"
        Col_wMontant.HeaderText = "w (" & tabUnitLongueur(indUnitDimensions) & ")"
        Col_wSpacing.HeaderText = "e (" & tabUnitLongueur(indUnitDimensions) & ")"
        Col_Alpha.HeaderText = "e / a0"
        Col_nbOuv.HeaderText = "n"
        Col_Masse.HeaderText = "m (kg)"

    End Sub

    ''' <summary>
    ''' The solution tab binds the shared providers to its own boxes and adds the end-post and
    ''' end-diameter providers. Spacing has no provider on this tab.
    ''' </summary>
    Private Sub PreparationErrorProvidersSolution()
        PrepareErreurTextBox(tab_ErrP(Enu_Variables.Portee), txt_SPortee, False)
        PrepareErreurTextBox(tab_ErrP(Enu_Variables.HauteurO), txt_SHauteurO, False)
        PrepareErreurTextBox(tab_ErrP(Enu_Variables.HauteurE), txt_SHauteurE, False)
        PrepareErreurTextBox(tab_ErrP(Enu_Variables.MontantOrigine), txt_SEndLeft, False)
        PrepareErreurTextBox(tab_ErrP(Enu_Variables.MontantExtremite), txt_SEndRight, False)
        PrepareErreurTextBox(tab_ErrP(Enu_Variables.Diametre), txt_SDiametre, False)
        PrepareErreurTextBox(tab_ErrP(Enu_Variables.Diametre0), txt_SDiametreO, False)
        PrepareErreurTextBox(tab_ErrP(Enu_Variables.DiametreE), txt_SDiametreE, False)
    End Sub

    ''' <summary>
    ''' The wizard tab binds only span, both heights, diameter and spacing.
    ''' </summary>
    Private Sub PreparationErrorProvidersAssistance()
        PrepareErreurTextBox(tab_ErrP(Enu_Variables.Portee), txt_WPortee, False)
        PrepareErreurTextBox(tab_ErrP(Enu_Variables.HauteurO), txt_WHauteur0, False)
        PrepareErreurTextBox(tab_ErrP(Enu_Variables.HauteurE), txt_WHauteurE, False)
        PrepareErreurTextBox(tab_ErrP(Enu_Variables.Diametre), txt_WDiametre, False)
        PrepareErreurTextBox(tab_ErrP(Enu_Variables.Entraxe), txt_WEntraxe, False)
    End Sub

#Region "Boutons de validation"
    ''' <summary>
    ''' Previous writes the edits back like OK, then asks the caller for the section step and
    ''' remembers the open tab. Nothing happens while ValideSaisie fails.
    ''' </summary>
    Private Sub cmd_Precedent_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmd_Precedent.Click
        If ValideSaisie() Then
            TransfertSaisie()
            iComWnd = Enu_Fenetre.Section
            LastIndexWindow.DecoupeHVariable = TabControl1.SelectedIndex
            Me.Close()
        End If
    End Sub

    Private Sub cmd_Valider_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Valider.Click

        If ValideSaisie() Then
            TransfertSaisie()

            ' In a wizard, OK moves on to the cells step; otherwise Nulle tells the caller no
            ' further window follows.
            If lWizard Then
                iComWnd = Enu_Fenetre.Cellules
            Else
                iComWnd = Enu_Fenetre.Nulle
            End If
            LastIndexWindow.DecoupeHVariable = TabControl1.SelectedIndex
            Me.Close()
        End If

    End Sub

    ''' <summary>
    ''' Cancel skips TransfertSaisie, so changes made in MyBeam are not written back; only the tab
    ''' index is kept.
    ''' </summary>
    Private Sub cmd_Annuler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Annuler.Click

        LastIndexWindow.DecoupeHVariable = TabControl1.SelectedIndex
        iComWnd = Enu_Fenetre.Annuler
        Me.Close()

    End Sub

    ''' <summary>
    ''' Input counts as valid as soon as the beam has at least one opening; no dimension is
    ''' rechecked here.
    ''' </summary>
    Private Function ValideSaisie() As Boolean

        Return MyBeam.Ouvertures.Count > 0

    End Function

#End Region


End Class
