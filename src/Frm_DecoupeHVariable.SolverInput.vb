#Region " Imports "

Imports <xmlns:ns="BibliPoutres.xsd">

#End Region

Partial Public Class Frm_DecoupeHVariable
    Inherits System.Windows.Forms.Form

#Region "Déclarations"

#Region " Contrôles "
#End Region

#Region " Variables "


#End Region

#End Region

#Region "Gestion Intrados / Extradox"

    ''' <summary>
    ''' Copies the edited MyBeam into the beam at iPoutreEnCours in tabPoutres: heights and lower
    ''' chord heights, then the openings, then the derived spacing and diameter; ModifPoutre records
    ''' whether anything geometric changed so that EstModifiee is called only then.
    ''' </summary>
    Private Sub TransfertSaisie()

        'on mémorise la poutre de base
        Dim ModifPoutre As Boolean = False
        ' Only HauteurOri and HauteurExt are compared; a change in HMembInfOri or HMembInfExt
        ' alone does not set ModifPoutre.
        If tabPoutres.Item(iPoutreEnCours).HauteurOri <> MyBeam.HauteurOri Then
            ModifPoutre = True
        End If
        tabPoutres.Item(iPoutreEnCours).HauteurOri = MyBeam.HauteurOri
        tabPoutres.Item(iPoutreEnCours).HMembInfOri = MyBeam.HMembInfOri
        If tabPoutres.Item(iPoutreEnCours).HauteurExt <> MyBeam.HauteurExt Then
            ModifPoutre = True
        End If
        tabPoutres.Item(iPoutreEnCours).HauteurExt = MyBeam.HauteurExt
        tabPoutres.Item(iPoutreEnCours).HMembInfExt = MyBeam.HMembInfExt
        ' Called after both heights are copied and before Pente is read below for the spacing.
        tabPoutres.Item(iPoutreEnCours).InitialisePente()

        If tabPoutres.Item(iPoutreEnCours).Ouvertures.Count <> MyBeam.Ouvertures.Count Then
            ModifPoutre = True
        End If

        ' The per-opening comparison runs only when the counts match, so indexing both lists by i
        ' cannot go past the shorter one; a count difference has already marked the beam as
        ' modified.
        If Not ModifPoutre Then
            For i As Integer = 0 To MyBeam.Ouvertures.Count - 1
                If tabPoutres.Item(iPoutreEnCours).Ouvertures.Item(i).Diametre <> MyBeam.Ouvertures.Item(i).Diametre Then
                    ModifPoutre = True
                End If
                If tabPoutres.Item(iPoutreEnCours).Ouvertures.Item(i).xPos <> MyBeam.Ouvertures.Item(i).xPos Then
                    ModifPoutre = True
                End If
            Next
        End If


        ' The stored openings are rebuilt from MyBeam rather than edited in place, so the target
        ' ends with exactly MyBeam's openings in the same order.
        tabPoutres.Item(iPoutreEnCours).Ouvertures.Clear()
        For i As Integer = 0 To MyBeam.Ouvertures.Count - 1
            tabPoutres.Item(iPoutreEnCours).AjouterOuverture(MyBeam.Ouvertures(i).Diametre, MyBeam.Ouvertures(i).xPos)
        Next


        ' Spacing and diameter are refreshed only with more than two openings; with zero to two
        ' openings the previous Espacement and Diametre stay as they were.
        If MyBeam.Ouvertures.Count > 2 Then
            ' The horizontal gap between the first two openings is divided by cos(atan(Pente)) to
            ' get the distance along the slope; for example a gap of 400 with Pente 0.75 gives a
            ' cosine of 0.8 and an Espacement of 500.
            tabPoutres.Item(iPoutreEnCours).Espacement = (tabPoutres.Item(iPoutreEnCours).Ouvertures.Item(1).xPos - tabPoutres.Item(iPoutreEnCours).Ouvertures.Item(0).xPos) / Math.Cos(Math.Atan(tabPoutres.Item(iPoutreEnCours).Pente))
            tabPoutres.Item(iPoutreEnCours).Diametre = MyBeam.Ouvertures.Item(0).Diametre
        End If
        ' Set whether or not anything changed; only EstModifiee depends on ModifPoutre.
        tabPoutres.Item(iPoutreEnCours).lDefinie = True
        If ModifPoutre Then tabPoutres.Item(iPoutreEnCours).EstModifiee()


    End Sub

    '
    ' Date : 15/02/2008
    ' 
#Region " Event GestionHauteurChanged "

    ''' <summary>
    ''' Gestion du changement d'une des valeurs des hauteurs
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>l'objet <paramref name="sender"/> ets typé en TextBox</remarks>
    Private Sub GestionHauteurChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_WHauteurE.TextChanged, txt_WHauteur0.TextChanged


        ' Skips text set by code while lBuild is True.
        If lBuild Then Exit Sub

        Dim rRV As Double


        ' Accepts only values between valHMin and valHMax; a nonzero return shows the text in the
        ' error colour and leaves MyBeam untouched.
        If ValideSaisieTextBox(sender, True, valHMin, True, valHMax, rRV) <> 0 Then
            sender.ForeColor = ColorError.Couleur
        Else
            sender.forecolor = ColorOK.Couleur
            ' sender is typed Object, so ForeColor and name are resolved at run time, and the
            ' matching is done on the control Name.
            Select Case sender.name
                Case txt_WHauteur0.Name
                    ' The typed value is in display units; multiplying by kUnitLongueur gives the
                    ' internal length stored on the beam.
                    MyBeam.HauteurOri = rRV * kUnitLongueur(indUnitDimensions)
                    ' The lower chord height is always reset to half the total height, so an
                    ' origin height of 600 gives HMembInfOri 300.
                    MyBeam.HMembInfOri = MyBeam.HauteurOri / 2
                    ' Mirrors the text into the matching txt_S box under lBuild, so
                    ' GestionSHauteurChanged does not run for it.
                    MAJ_TextBoxAutreTab(txt_SHauteurO, txt_WHauteur0.Text)
                    Me.tab_ErrP.Item(Enu_Variables.HauteurO).SetError(Me.txt_WHauteur0, "")
                Case txt_WHauteurE.Name
                    MyBeam.HauteurExt = rRV * kUnitLongueur(indUnitDimensions)
                    MyBeam.HMembInfExt = MyBeam.HauteurExt / 2
                    MAJ_TextBoxAutreTab(txt_SHauteurE, txt_WHauteurE.Text)
                    Me.tab_ErrP.Item(Enu_Variables.HauteurE).SetError(Me.txt_WHauteurE, "")
            End Select
            ' Any accepted change invalidates the current layout: openings, grid rows and the
            ' count label are cleared and the drawing is repainted.
            Me.EffaceSolution()
            Me.EffaceTabSolution()
            Me.img_Main.Invalidate()
        End If
    End Sub


    '
    ' Date : 29/08/2008
    '
    ''' <summary>
    ''' Gestion du changememt de valeur du diamètre
    ''' </summary>
    ''' <param name="sender">Objet sender (normalement TexTBox)</param>
    ''' <param name="e">argument de l'événement</param>
    ''' <remarks></remarks>
    Private Sub txt_WDiametre_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_WDiametre.TextChanged


        If lBuild Then Exit Sub
        Dim rRV As Double


        ' The minimum diameter constant is divided by kUnitLongueur to compare it with the typed
        ' value in display units; there is no upper bound.
        If ValideSaisieTextBox(sender, True, DIAMETREMINI / kUnitLongueur(indUnitDimensions), _
                                False, 0, rRV) <> 0 Then
            sender.ForeColor = ColorError.Couleur
        Else
            sender.forecolor = ColorOK.Couleur
            Select Case sender.name
                Case txt_WDiametre.Name
                    Me.tab_ErrP.Item(Enu_Variables.Diametre).SetError(Me.txt_WDiametre, "")
                    ' Stored in internal units; GestionChercher reads it only when the
                    ' imposed-diameter option is chosen.
                    Me.DiametreImpose = rRV * kUnitLongueur(indUnitDimensions)
            End Select
            Me.EffaceSolution()
            Me.EffaceTabSolution()
            Me.img_Main.Invalidate()
        End If
    End Sub

    '
    ' Date : 29/08/2008
    '
    ''' <summary>
    ''' Gestion du changememt de valeur de l'entraxe
    ''' </summary>
    ''' <param name="sender">Objet sender (normalement TexTBox)</param>
    ''' <param name="e">argument de l'événement</param>
    ''' <remarks></remarks>
    Private Sub txt_WEntraxe_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_WEntraxe.TextChanged

        If lBuild Then Exit Sub
        Dim rRV As Double


        ' Lower bound is the minimum diameter times the minimum ratio, converted to display units;
        ' there is no upper bound.
        If ValideSaisieTextBox(sender, True, DIAMETREMINI * ALPHAMINI / kUnitLongueur(indUnitDimensions), _
                             False, 0, rRV) <> 0 Then
            sender.ForeColor = ColorError.Couleur
        Else
            sender.forecolor = ColorOK.Couleur
            Select Case sender.name
                Case txt_WEntraxe.Name
                    Me.tab_ErrP.Item(Enu_Variables.Entraxe).SetError(Me.txt_WEntraxe, "")
                    Me.EntraxeImpose = rRV * kUnitLongueur(indUnitDimensions)
            End Select
            Me.EffaceSolution()
            Me.EffaceTabSolution()
            Me.img_Main.Invalidate()
        End If
    End Sub

    Private Sub txt_WAlphaImpose_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_WAlphaImpose.TextChanged

        If lBuild Then Exit Sub
        Dim rRV As Double


        ' The ratio has no unit, so neither the bounds nor the stored value are converted by
        ' kUnitLongueur.
        If ValideSaisieTextBox(sender, True, ALPHAMINI, _
                             True, ALPHAMAXI, rRV) <> 0 Then
            sender.ForeColor = ColorError.Couleur
        Else
            sender.forecolor = ColorOK.Couleur
            Select Case sender.name
                Case txt_WAlphaImpose.Name
                    Me.tab_ErrP.Item(Enu_Variables.Alpha).SetError(Me.txt_WAlphaImpose, "")
                    Me.AlphaImpose = rRV
            End Select
            Me.EffaceSolution()
            Me.EffaceTabSolution()
            Me.img_Main.Invalidate()
        End If

    End Sub

#End Region

    ''' <summary>
    ''' Clears the layout shown for the current beam; lBuild stays True meanwhile so controls
    ''' changed here do not fire the input handlers.
    ''' </summary>
    Private Sub EffaceSolution()
        lBuild = True
        MyBeam.Ouvertures.Clear()
        Grid_Solutions.Rows.Clear()
        Me.etq_WNombreSolutions.Text = ""
        lBuild = False
    End Sub
#End Region

#Region "gestion du solveur automatique"

    ''' <summary>
    ''' Gére lers recalculs généraux, si une des valeurs numériques à changer
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub GestionValeurModifiee()

        ' Recomputes the layout directly from the txt_S inputs: GeneralHVEstPossible decides
        ' whether the heights, diameters, spacing and end post width fit, and only then does
        ' GenereMyBeam place the openings and AfficherMyBeamSolution show them.
        Dim estOk As Boolean
        Dim PorteeCalcul As Double

        If lMonoPente Then
            PorteeCalcul = MyBeam.PorteeH
        Else
            PorteeCalcul = MyBeam.PorteeH / 2
        End If
        'on contrôle si c'est possible
        estOk = GeneralHVEstPossible(opt_SDiametreConstant.Checked, _
                                     lMonoPente, _
                                     MyBeam.PorteeH, _
                                     MyBeam.SectionSup, _
                                     MyBeam.HauteurOri, _
                                     MyBeam.HauteurExt, _
                                     Me.DiaSOri, Me.DiaSExt, _
                                     Me.EntraxeS, Me.sSMontantExt, _
                                     Me.DefEndMontant, Me.DecoupeK, Me.EpsilonW)

        ' Openings are cleared before the result is known, so when the check fails the beam is
        ' drawn with no openings.
        MyBeam.Ouvertures.Clear()

        'si OK on positionnele beam
        If estOk Then
            GenereMyBeam(MyBeam, lMonoPente, _
                        MyBeam.HauteurOri, MyBeam.HauteurExt, _
                        DiaSOri, DiaSExt, EntraxeS, sSMontantExt, _
                        DefEndMontant)
            AfficherMyBeamSolution()
        End If
        Me.img_Main.Invalidate()

    End Sub

    ''' <summary>
    ''' met à jour la textBoxicibne si elle est différent de la source
    ''' </summary>
    ''' <param name="MyTxtBox"></param>
    ''' <param name="Chaine"></param>
    ''' <remarks></remarks>
    Private Sub MAJ_TextBoxAutreTab(ByVal MyTxtBox As System.Windows.Forms.TextBox, _
                                    ByVal Chaine As String)

        ' Assigns the text unconditionally; lBuild suppresses the target's handler so the mirrored
        ' boxes do not update each other in a loop.
        lBuild = True
        MyTxtBox.Text = Chaine
        lBuild = False
    End Sub

#Region "gestion des valeurs des hauteurs"

    Private Sub GestionSHauteurChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_SHauteurO.TextChanged, _
                                                                                                            txt_SHauteurE.TextChanged

        Dim rRV As Double

        If lBuild Then Exit Sub
        ' Heights here must lie between DecoupeK and twice the section height, both converted to
        ' display units; with a section height of 300 the upper bound is 600 in internal units.
        If ValideSaisieTextBox(sender, True, Me.DecoupeK / kUnitLongueur(indUnitDimensions), True, _
                              2 * MyBeam.SectionSup.Ht / kUnitLongueur(indUnitDimensions), rRV) <> 0 Then
            sender.ForeColor = ColorError.Couleur
        Else
            sender.ForeColor = ColorOK.Couleur
            Select Case sender.name
                Case txt_SHauteurO.Name
                    MyBeam.HauteurOri = rRV * kUnitLongueur(indUnitDimensions)
                    MyBeam.HMembInfOri = MyBeam.HauteurOri / 2
                Case txt_SHauteurE.Name
                    MyBeam.HauteurExt = rRV * kUnitLongueur(indUnitDimensions)
                    MyBeam.HMembInfExt = MyBeam.HauteurExt / 2
            End Select

            ' Each accepted height triggers a full regeneration of the layout.
            Me.GestionValeurModifiee()
        End If

        ' Runs whether or not the value was accepted, so the txt_W height box always receives the
        ' current txt_S text.
        Select Case sender.name
            Case txt_SHauteurO.Name
                Me.tab_ErrP.Item(Enu_Variables.HauteurO).SetError(Me.txt_SHauteurO, "")
                Me.MAJ_TextBoxAutreTab(Me.txt_WHauteur0, Me.txt_SHauteurO.Text)
            Case txt_SHauteurE.Name
                Me.tab_ErrP.Item(Enu_Variables.HauteurE).SetError(Me.txt_SHauteurE, "")
                Me.MAJ_TextBoxAutreTab(Me.txt_WHauteurE, Me.txt_SHauteurE.Text)
        End Select


    End Sub

#End Region

#Region "Gestion de l'entraxe"

    Private Sub GestionSEntraxeChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_SEntraxe.TextChanged

        Dim rRV As Double

        If lBuild Then Exit Sub

        ' Same lower bound as txt_WEntraxe: minimum diameter times minimum ratio, converted to
        ' display units.
        If ValideSaisieTextBox(sender, True, DIAMETREMINI * ALPHAMINI / kUnitLongueur(indUnitDimensions), _
                              False, 0, rRV) <> 0 Then
            sender.ForeColor = ColorError.Couleur
        Else
            sender.ForeColor = ColorOK.Couleur
            Me.EntraxeS = rRV * kUnitLongueur(indUnitDimensions)
            Me.GestionValeurModifiee()
        End If

        Select Case sender.name
            Case txt_SEntraxe.Name
                Me.tab_ErrP.Item(Enu_Variables.Entraxe).SetError(Me.txt_SEntraxe, "")
        End Select

    End Sub

#End Region

#Region "gestion des diamétres sur appui"

    Private Sub GestionSDiametresChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_SDiametreE.TextChanged, _
                                                                                                               txt_SDiametreO.TextChanged, _
                                                                                                               txt_SDiametre.TextChanged
        Dim rRV As Double
        Dim lValide As Boolean

        If lBuild Then Exit Sub
        If ValideSaisieTextBox(sender, True, DIAMETREMINI / kUnitLongueur(indUnitDimensions), _
                              False, 0, rRV) <> 0 Then
            sender.ForeColor = ColorError.Couleur
        Else
            sender.ForeColor = ColorOK.Couleur
            lValide = True
        End If


        ' The Select runs after validation whatever its outcome, but only an accepted value is
        ' stored and regenerates the layout; txt_SDiametre sets origin and end together, giving
        ' equal diameters along the beam.
        Select Case sender.name
            Case txt_SDiametre.Name
                Me.tab_ErrP.Item(Enu_Variables.Diametre).SetError(Me.txt_SDiametre, "")
                If lValide Then
                    Me.DiaSOri = rRV * kUnitLongueur(indUnitDimensions)
                    Me.DiaSExt = rRV * kUnitLongueur(indUnitDimensions)
                    Me.GestionValeurModifiee()
                End If
            Case txt_SDiametreE.Name
                Me.tab_ErrP.Item(Enu_Variables.DiametreE).SetError(Me.txt_SDiametreE, "")
                If lValide Then
                    Me.DiaSExt = rRV * kUnitLongueur(indUnitDimensions)
                    Me.GestionValeurModifiee()
                End If
            Case txt_SDiametreO.Name
                Me.tab_ErrP.Item(Enu_Variables.Diametre0).SetError(Me.txt_SDiametreO, "")
                If lValide Then
                    Me.DiaSOri = rRV * kUnitLongueur(indUnitDimensions)
                    Me.GestionValeurModifiee()
                End If
        End Select

    End Sub

#End Region

#Region "gestion des montants"

    Private Sub GestionSMontantChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_SEndLeft.TextChanged, _
                                                                                                            txt_SEndRight.TextChanged
        Dim rRV As Double

        If lBuild Then Exit Sub
        ' End posts must be at least WMONTANTMINI wide, converted to display units.
        If ValideSaisieTextBox(sender, True, WMONTANTMINI / kUnitLongueur(indUnitDimensions), _
                              False, 0, rRV) <> 0 Then
            sender.ForeColor = ColorError.Couleur
        Else
            sender.ForeColor = ColorOK.Couleur
            Me.sSMontantExt = rRV * kUnitLongueur(indUnitDimensions)
            Me.GestionValeurModifiee()
        End If

        ' Each box clears its own error provider entry, although both feed the single width
        ' sSMontantExt.
        Select Case sender.name
            Case txt_SEndLeft.Name
                Me.tab_ErrP.Item(Enu_Variables.MontantOrigine).SetError(Me.txt_SEndLeft, "")
            Case txt_SEndRight.Name
                Me.tab_ErrP.Item(Enu_Variables.MontantExtremite).SetError(Me.txt_SEndRight, "")
        End Select

    End Sub

#End Region
#End Region

#Region "gestion des boutons d'actions "

    ''' <summary>
    ''' Gestion de l'action de recherche apres la validation des boutons
    ''' </summary>
    ''' <param name="sender">l'objet appelant</param>
    ''' <param name="e">Les argumetns de l'objet</param>
    ''' <remarks></remarks>
    Private Sub cmd_Chercher_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Chercher.Click

        ' The search runs only when ValideSaisieAssistant returns True.
        If Me.ValideSaisieAssistant Then Me.GestionChercher()

    End Sub

    ''' <summary>
    ''' Gestion de la recherche d'une solution
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub GestionChercher()

        Dim rEntraxe As Double
        Dim lDoSearch As Boolean = True

        ' For a two-slope beam an end height below the origin height yields an empty solution list
        ' without calling any solver.
        If Not lMonoPente AndAlso MyBeam.HauteurExt < MyBeam.HauteurOri Then
            lDoSearch = False
            Me.Solutions.Clear()
        End If

        Me.DefEndMontant = Enu_MontantExtremites.MontantsEgaux

        If lDoSearch Then
            ' opt_DiametreConstant picks the constant-diameter solvers, otherwise the
            ' SolutionsHVTeCte family is used; chk_Options chooses whether one parameter is
            ' imposed, and the radio buttons say which one.
            If Me.opt_DiametreConstant.Checked Then
                If Me.chk_Options.Checked Then
                    If Me.opt_EntraxeImpose.Checked Then
                        rEntraxe = Me.EntraxeImpose
                        ' Each solver receives Solutions, and that same list is what
                        ' AfficheSolutions displays at the end.
                        Call SolutionsHVDiametreCteEntraxeImpose(Me.MyBeam.PorteeH, _
                                                                 Me.lMonoPente, _
                                                                 Me.MyBeam.HauteurOri, _
                                                                 Me.MyBeam.HauteurExt, _
                                                                 rEntraxe, _
                                                                 Me.DecoupeK, _
                                                                 Me.EpsilonW, _
                                                                 Me.MyBeam.SectionSup, _
                                                                 Me.kFinesse, _
                                                                 False, _
                                                                 Me.Solutions)
                    ElseIf Me.opt_DiametreImpose.Checked Then
                        ' rEntraxe only carries the imposed value to the solver; in this branch it
                        ' holds the diameter, not a spacing.
                        rEntraxe = Me.DiametreImpose
                        Call SolutionsHVDiametreCteDiametreImpose(Me.MyBeam.PorteeH, _
                                                                 Me.lMonoPente, _
                                                                 Me.MyBeam.HauteurOri, _
                                                                 Me.MyBeam.HauteurExt, _
                                                                 rEntraxe, _
                                                                 Me.DecoupeK, _
                                                                 Me.EpsilonW, _
                                                                 Me.MyBeam.SectionSup, _
                                                                 Me.kFinesse, _
                                                                 False, _
                                                                 Me.Solutions)

                    ElseIf Me.opt_WAlphaImpose.Checked Then
                        ' Here rEntraxe holds the imposed ratio; lNew is set only after this
                        ' branch.
                        rEntraxe = Me.AlphaImpose
                        Call SolutionsHVDiametreCteAlphaImpose(Me.MyBeam.PorteeH, _
                                                                 Me.lMonoPente, _
                                                                 Me.MyBeam.HauteurOri, _
                                                                 Me.MyBeam.HauteurExt, _
                                                                 rEntraxe, _
                                                                 Me.DecoupeK, _
                                                                 Me.EpsilonW, _
                                                                 Me.MyBeam.SectionSup, _
                                                                 Me.kFinesse, _
                                                                 False, _
                                                                 Me.Solutions)
                        Me.lNew = True
                    End If

                Else
                    Call SolutionsHVDiametreCte(Me.MyBeam.PorteeH, _
                                                 Me.lMonoPente, _
                                                 Me.MyBeam.HauteurOri, _
                                                 Me.MyBeam.HauteurExt, _
                                                 Me.DecoupeK, _
                                                 Me.EpsilonW, _
                                                 Me.MyBeam.SectionSup, _
                                                 Me.kFinesse, _
                                                 False, _
                                                 Me.Solutions)
                End If

            Else
                ' In this branch only the imposed-spacing option starts a search.
                If Me.chk_Options.Checked Then
                    If Me.opt_EntraxeImpose.Checked Then
                        rEntraxe = Me.EntraxeImpose
                        Call SolutionsHVTeCteEntraxeImpose(Me.MyBeam.PorteeH, _
                                                                 Me.lMonoPente, _
                                                                 Me.MyBeam.HauteurOri, _
                                                                 Me.MyBeam.HauteurExt, _
                                                                 rEntraxe, _
                                                                 Me.DecoupeK, _
                                                                 Me.EpsilonW, _
                                                                 Me.MyBeam.SectionSup, _
                                                                 Me.kFinesse, _
                                                                 False, _
                                                                 Me.Solutions)
                    End If

                Else
                    Call SolutionsHVTeCte(Me.MyBeam.PorteeH, _
                                                 Me.lMonoPente, _
                                                 Me.MyBeam.HauteurOri, _
                                                 Me.MyBeam.HauteurExt, _
                                                 Me.DecoupeK, _
                                                 Me.EpsilonW, _
                                                 Me.MyBeam.SectionSup, _
                                                 Me.kFinesse, _
                                                 False, _
                                                 Me.Solutions)
                End If
            End If
        End If

        ' Always called, including when the search was skipped, so the display shows whatever
        ' Solutions now holds.
        Call AfficheSolutions(Me.Solutions, Me.opt_DiametreConstant.Checked)

    End Sub

#End Region
End Class
