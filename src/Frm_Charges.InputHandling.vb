Imports System.math

Partial Public Class Frm_Charges
    Inherits System.Windows.Forms.Form

#Region " Forces ponctuelles "

    ''' <summary>
    ''' Turns the orientation chosen in a distributed-load combo into the stored orientation of
    ''' that load for the current case. It then recomputes reactions and internal forces and
    ''' redraws. The control name must carry the load index right after its first underscore: a
    ''' name such as "Q_2" gives 2, because Val reads only the leading digits of the text after
    ''' the first "_".
    ''' </summary>
    Private Sub GestionOrientationQPChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim i As Integer ' index de la force repartie
        Dim str As String

        str = sender.name
        i = Val(str.Substring(str.IndexOf("_") + 1)) 'Indice du chargement élémentaire

        ' Indices 0, 1 and 2 map to vertical, normal and projected orientations. Any other
        ' index leaves the stored type unchanged, but the recomputation below still runs.
        Select Case sender.selectedindex
            Case 0
                MyCharges(iCas).DistributedLoads(i).Type = LorlaZo.Cls_ForceRepartie.Enu_Orientation.Verticale
            Case 1
                MyCharges(iCas).DistributedLoads(i).Type = LorlaZo.Cls_ForceRepartie.Enu_Orientation.Normale
            Case 2
                MyCharges(iCas).DistributedLoads(i).Type = LorlaZo.Cls_ForceRepartie.Enu_Orientation.Projetee
        End Select

        MAJ_Reactions()
        MAJ_MVNInternes()

        img_Dessin.Invalidate()

        ' Called with False here, while the point-force handler passes True.
        ActivateForcePorL(False)

    End Sub

    ''' <summary>
    ''' Validates a point-force intensity, stores it converted from display units and refreshes
    ''' results. Both limit flags are False, so any signed number passes. On a bad entry only
    ''' the text colour changes, and the model keeps its last valid force.
    ''' </summary>
    Private Sub GestionForceChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim i As Integer ' indice de la force
        Dim str As String
        Dim valeur As Double   ' Valeur saisie dans le texte de l'intensité à modifier
        Dim iErrSaisie As Integer

        str = sender.name
        i = Val(str.Substring(str.IndexOf("_") + 1)) 'Indice de la force ponctuelle

        iErrSaisie = ValideSaisieTextBox(sender, False, 0.0#, False, 0.0#, valeur)

        If iErrSaisie <> 0 Then
            sender.ForeColor = ColorError.Couleur
        Else
            'OK saisie
            sender.ForeColor = ColorOK.Couleur    ' Afficher la valeur en couleur OK 
            tabErr_FValue(i).SetError(tabTxt_FValue(i), "")
            ' The typed value is in the unit selected in indUnitForces; multiplying by its
            ' factor gives the stored unit.
            MyCharges(iCas).PonctualLoads(i).Force = valeur * kUnitForces(indUnitForces)

            MAJ_Reactions()
            MAJ_MVNInternes()

            img_Dessin.Invalidate()

        End If

    End Sub

    ''' <summary>
    ''' Validates a point-force abscissa against the beam length and stores it. On a curved beam
    ''' it is stored as an angle, on a straight beam as a length.
    ''' </summary>
    Private Sub GestionXPosChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim i As Integer ' indice de la force
        Dim str As String
        Dim MaVal As Double
        Dim iErrSaisie As Integer
        Dim Precision As Double
        Dim mValMax As Double

        ' Skips events raised while the form is being built, so controls being filled do not
        ' write half-set values into the loads.
        If lBuild Then Exit Sub

        str = sender.name

        ' A 1 mm tolerance above the length lets a force typed exactly at the far end pass
        ' despite rounding.
        Precision = 0.001

        If lCourbe Then
            mValMax = tabPoutres(iPoutreEnCours).LongueurDeveloppee() + Precision
        Else

            mValMax = Portee + Precision

        End If

        i = Val(str.Substring(str.IndexOf("_") + 1))    'Indice de la force ponctuelle

        ' The upper limit is in internal length units, so it is divided by the display factor
        ' to compare it with the typed number. The lower bound 0 is enforced as well.
        iErrSaisie = ValideSaisieTextBox(sender, True, 0.0#, True, mValMax / kUnitLongueur(indUnitLongueur), MaVal)

        If iErrSaisie <> 0 Then
            sender.ForeColor = ColorError.Couleur
        Else
            'OK saisie
            sender.ForeColor = ColorOK.Couleur    ' Afficher la valeur en couleur OK 
            tabErr_FxPos(i).SetError(tabTxt_FxPos(i), "")
            If lCourbe Then
                ' The arc length is divided by the radius and half the beam angle is
                ' subtracted, so the position is an angle measured from mid-span. For example,
                ' with R = 10 and an angle of 1 rad, an input of 5 gives 0.5 − 0.5 = 0
                ' (mid-span), and an input of 0 gives −0.5 (the left end).
                MyCharges(iCas).PonctualLoads(i).xPos = (MaVal * kUnitLongueur(indUnitLongueur)) / RCourbure - AnglePoutreCourbe / 2
            Else
                MyCharges(iCas).PonctualLoads(i).xPos = MaVal * kUnitLongueur(indUnitLongueur)
            End If
            MAJ_Reactions()
            GenereSections()
            MAJ_MVNInternes()
            ' Raised only after a position change, so the drawing code knows the force layout
            ' has moved.
            lMAJSphere = True
            img_Dessin.Invalidate()
        End If

    End Sub

    ''' <summary>
    ''' Same index-from-name rule as the distributed handler. Only vertical (0) and normal (1)
    ''' orientations exist for point forces.
    ''' </summary>
    Private Sub GestionOrientationFPChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim i As Integer ' index de la force ponctuelle
        Dim str As String
        str = sender.name
        i = Val(str.Substring(str.IndexOf("_") + 1)) 'Indice du chargement élémentaire

        Select Case sender.selectedindex
            Case 0
                MyCharges(iCas).PonctualLoads(i).Type = LorlaZo.Cls_Force.Enu_Orientation.Verticale
            Case 1
                MyCharges(iCas).PonctualLoads(i).Type = LorlaZo.Cls_Force.Enu_Orientation.Normale
        End Select

        MAJ_Reactions()
        MAJ_MVNInternes()

        img_Dessin.Invalidate()

        ActivateForcePorL(True)

    End Sub

#End Region

#Region " Moments et efforts normaux de bout "

    ''' <summary>
    ''' Shared by both end-moment boxes; the sender's name selects which slot is written.
    ''' </summary>
    Private Sub SaisieMoments_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_MaGauche.TextChanged, txt_MaDroite.TextChanged

        Dim sa As Double
        Dim iErrSaisie As Integer

        ' Unbounded signed value: negative moments are accepted.
        iErrSaisie = ValideSaisieTextBox(sender, False, 0.0#, False, 0.0#, sa)

        If iErrSaisie <> 0 Then

            'Erreur saisie
            sender.ForeColor = ColorError.Couleur
            '--------------------------------------------------------------------------
        Else

            sender.forecolor = ColorOK.Couleur    ' Afficher la valeur en couleur OK

            Select Case sender.name
                Case txt_MaGauche.Name
                    Err_MA.SetError(txt_MaGauche, "")
                    ' Slot 0 holds the left support moment and slot 1 the right one. Both are
                    ' converted with the single factor kMoment.
                    MyCharges(iCas).EndMoments(0) = sa * kMoment
                Case txt_MaDroite.Name
                    Err_MB.SetError(txt_MaDroite, "")
                    MyCharges(iCas).EndMoments(1) = sa * kMoment

            End Select

            MAJ_Reactions()
            MAJ_MVNInternes()
            img_Dessin.Invalidate()

        End If

    End Sub

    ''' <summary>
    ''' Validates the left-end axial force. It reads txt_NGauche directly, which is the only
    ''' control this handler is wired to.
    ''' </summary>
    Private Sub GestionEndNForcesChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_NGauche.TextChanged

        Dim sa As Double
        Dim iErrSaisie As Integer

        iErrSaisie = ValideSaisieTextBox(txt_NGauche, False, 0.0#, False, 0.0#, sa)

        If iErrSaisie <> 0 Then
            sender.ForeColor = ColorError.Couleur
        Else
            'OK saisie
            sender.forecolor = ColorOK.Couleur
            Err_NA.SetError(txt_NGauche, "")

            MyCharges(iCas).EndNormal = sa * kUnitForces(indUnitForces)

            ' Any non-zero axial force, of either sign, shows the warning icon; exactly zero
            ' hides it.
            If System.Math.Abs(sa) > 0 Then
                img_Warning.Visible = True
            Else
                img_Warning.Visible = False
            End If

            MAJ_Reactions()
            MAJ_MVNInternes()
            img_Dessin.Invalidate()
        End If
    End Sub

    ''' <summary>
    ''' Combo order is upper flange (0), beam axis (1), lower flange (2). The force location
    ''' changes the results, so everything is recomputed and redrawn.
    ''' </summary>
    Private Sub GestionPositionNForcesChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb_PositionNGauche.SelectedIndexChanged
        Select Case cmb_PositionNGauche.SelectedIndex
            Case 0
                MyCharges(iCas).EndNLocation = Cls_Chargement.Enu_EndForce.UpperFlange
            Case 1
                MyCharges(iCas).EndNLocation = Cls_Chargement.Enu_EndForce.BeamAxis
            Case 2
                MyCharges(iCas).EndNLocation = Cls_Chargement.Enu_EndForce.LowerFlange
        End Select
        MAJ_Reactions()
        MAJ_MVNInternes()
        img_Dessin.Invalidate()
    End Sub

#End Region

#Region " Forces surfaciques "

    ''' <summary>
    ''' Validates the surface load and refreshes its resultant.
    ''' </summary>
    Private Sub txt_ChargeFS_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_ChargeFS.TextChanged

        Dim Fs As Double
        Dim iErrSaisie As Integer  'Validateur de la saisie

        iErrSaisie = ValideSaisieTextBox(txt_ChargeFS, False, 0.0#, False, 0.0#, Fs)

        If iErrSaisie <> 0 Then    'erreur saisie
            'Afficher la valeur en couleur NOK
            txt_ChargeFS.ForeColor = ColorError.Couleur
        Else
            txt_ChargeFS.ForeColor = ColorOK.Couleur
            MyCharges(iCas).SurfacicF = Fs * kSurfacic
            Err_Surfacic.SetError(txt_ChargeFS, "")
        End If

        ' Runs even after a bad entry, so the resultant shown always matches the last valid
        ' stored value.
        MAJ_Surfacic()

        MAJ_Reactions()
        ' Sections and diagrams are regenerated only when a moment or shear view is active;
        ' reactions are always recomputed.
        If lMoment Or lShear Then
            GenereSections()
            MAJ_MVNInternes()
            img_Dessin.Invalidate()
        End If

    End Sub

    ''' <summary>
    ''' Same order as distributed loads: vertical, normal, projected. The resultant depends on
    ''' orientation, so it is recomputed first.
    ''' </summary>
    Private Sub cmb_OrientationFS_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb_OrientationFS.SelectedIndexChanged

        Select Case cmb_OrientationFS.SelectedIndex
            Case 0
                MyCharges(iCas).OrientSurf = LorlaZo.Cls_ForceRepartie.Enu_Orientation.Verticale
            Case 1
                MyCharges(iCas).OrientSurf = LorlaZo.Cls_ForceRepartie.Enu_Orientation.Normale
            Case 2
                MyCharges(iCas).OrientSurf = LorlaZo.Cls_ForceRepartie.Enu_Orientation.Projetee
        End Select

        MAJ_Surfacic()
        MAJ_Reactions()
        If lMoment Or lShear Then
            GenereSections()
            MAJ_MVNInternes()
            img_Dessin.Invalidate()
        End If

    End Sub

#End Region


    ''' <summary>
    ''' Computes the vertical resultant of the current case's surface load from the current
    ''' beam's geometry (type, horizontal span, upper-flange length, loaded width and flange
    ''' angle). It writes the result into SLResultV, then shows it as text without a unit.
    ''' </summary>
    Public Sub MAJ_Surfacic()

        With MyCharges(iCas)
            .GetResultantesSurfacicLoad(tabPoutres(iPoutreEnCours).Type, _
                                       tabPoutres(iPoutreEnCours).PorteeH, _
                                       tabPoutres(iPoutreEnCours).LongueurSemelleSup, _
                                       tabPoutres(iPoutreEnCours).LargeurSurfacicLoad, _
                                       tabPoutres(iPoutreEnCours).AlphaSemelleSup, _
                                       Nothing, SLResultV)
        End With

        txt_Resultante.Text = GetStringNoUnit(SLResultV, Enu_TypeVariable.Force)

    End Sub

    ''' <summary>
    ''' Copies the form's working cases into the current beam. Until this runs, edits exist only
    ''' in MyCharges, which is why Cancel discards them.
    ''' </summary>
    Private Sub TransfertSaisie()
        Dim Chg As Integer
        Dim lModif As Boolean

        ' Must start False: each TransfertFrom receives it. The beam is flagged modified only
        ' if it is True once all transfers are done.
        lModif = False

        ' Cases 0 to 2 (G, Q1, Q2) are always copied.
        For Chg = 0 To 2
            tabPoutres(iPoutreEnCours).Chargements(Chg).TransfertFrom(MyCharges(Chg), lModif)
        Next

        ' Case 3 is copied only for a composite beam.
        If tabPoutres(iPoutreEnCours).EstPoutreMixte Then
            tabPoutres(iPoutreEnCours).Chargements(3).TransfertFrom(MyCharges(3), lModif)
        End If

        If lModif Then
            tabPoutres(iPoutreEnCours).EstModifiee()
        End If

    End Sub
    ''' <summary>
    ''' Re-checks every field of the current case and shows an error marker on each bad one. The
    ''' result is False if any check fails.
    ''' </summary>
    Private Function ValideSaisie() As Boolean
        Dim OK As Boolean       ' Resultat OK de la fonction
        Dim lValeurOK As Boolean    ' Resultat OK sur une valeur
        Dim i As Integer        ' Indice de la force 
        Dim Intens As Single    ' Intensite traite
        Dim lcmax As Double     ' largeur ou longueur utile de la poutre
        Dim j As Integer
        Dim xdeb As Double

        'Debut de saisie
        OK = True

        'Moment sur appui gauche MA
        GestionErreurTextBox(txt_MaGauche, Err_MA, 0.0#, False, 0.0#, False, kMoment, lValeurOK, _
                               "MA", _
                               BlocMessage("ERRVALEUR"), _
                               BlocMessage("ERRVALNUM"), _
                               BlocMessage("ERRVALHLIM"), _
                               UnitMoment, _
                               MyCharges(iCas).EndMoments(0))

        ' Results are combined with And instead of returning early, so every field gets its
        ' error marker in one pass.
        OK = OK And lValeurOK


        'Moment sur appui droit MB
        GestionErreurTextBox(txt_MaDroite, Err_MB, 0.0#, False, 0.0#, False, kMoment, lValeurOK, _
                               "MB", _
                               BlocMessage("ERRVALEUR"), _
                               BlocMessage("ERRVALNUM"), _
                               BlocMessage("ERRVALHLIM"), _
                               UnitMoment, _
                               MyCharges(iCas).EndMoments(1))

        OK = OK And lValeurOK

        ' Force normale sur appui gauche 
        GestionErreurTextBox(txt_NGauche, Err_NA, 0.0#, False, 0.0#, False, kUnitForces(indUnitForces), lValeurOK, _
                               "NA", _
                               BlocMessage("ERRVALEUR"), _
                               BlocMessage("ERRVALNUM"), _
                               BlocMessage("ERRVALHLIM"), _
                               tabUnitForces(indUnitForces), _
                               MyCharges(iCas).EndNormal)

        OK = OK And lValeurOK

        'Charge surfacique
        GestionErreurTextBox(txt_ChargeFS, Err_Surfacic, 0.0#, False, 0.0#, False, kSurfacic, lValeurOK, _
                               "SL", _
                               BlocMessage("ERRVALEUR"), _
                               BlocMessage("ERRVALNUM"), _
                               BlocMessage("ERRVALHLIM"), _
                               UnitSurfacic, _
                               MyCharges(iCas).SurfacicF)

        OK = OK And lValeurOK

        'Pour toutes les forces 
        'Intensité (Valeur non signée)
        'ABSCISSE - Provisoire : Controle uniquement sur Xmax (Poutre rectiligne)


        If lCourbe Then
            ' Same limit basis as GestionXPosChanged: developed length for a curved beam, span
            ' for a straight one.
            lcmax = tabPoutres(iPoutreEnCours).LongueurDeveloppee
        Else
            lcmax = Portee
        End If

        ' Same 1 mm tolerance as the live position check; here it is in internal units, with
        ' the conversion factor passed separately.
        xdeb = 0.001

        ' Intens only receives the checked value; its content is not used after the loops.
        For j = 0 To MyCharges(iCas).PonctualLoads.Count - 1

            GestionErreurTextBox(tabTxt_FxPos(j), tabErr_FxPos(j), 0.0#, True, lcmax + xdeb, True, kUnitLongueur(indUnitLongueur), lValeurOK, _
                                    "xF(" & CStr(j + 1) & ")", _
                                    BlocMessage("ERRVALEUR"), _
                                    BlocMessage("ERRVALNUM"), _
                                    BlocMessage("ERRVALHLIM"), _
                                    tabUnitLongueur(indUnitLongueur), _
                                    Intens)
            OK = OK And lValeurOK

        Next ' j

        'Test des forces ponctuelles
        For i = 0 To MyCharges(iCas).PonctualLoads.Count - 1

            GestionErreurTextBox(tabTxt_FValue(i), tabErr_FValue(i), 0.0#, False, 0.0#, False, kUnitForces(indUnitForces), lValeurOK, _
                                   "F(" & CStr(i + 1) & ")", _
                                   BlocMessage("ERRVALEUR"), _
                                   BlocMessage("ERRVALNUM"), _
                                   BlocMessage("ERRVALHLIM"), _
                                   tabUnitForces(indUnitForces), _
                                   Intens)

            OK = OK And lValeurOK

        Next

        ' on signale si les symboles et titres ne sont pas renseignés

        If Not lValidQ(0) Then
            OK = False
            Err_Q1Symbol.SetError(txt_Q1Symbole, strFalseSymbol)
        ElseIf txt_Q1Symbole.Text.Trim = "" Then
            OK = False
            Err_Q1Symbol.SetError(txt_Q1Symbole, strDefinirSymbol)
        End If

        If Not lValidQ(1) Then
            OK = False
            Err_Q2Symbol.SetError(txt_Q2Symbole, strFalseSymbol)
        ElseIf txt_Q2Symbole.Text.Trim = "" Then
            OK = False
            Err_Q2Symbol.SetError(txt_Q2Symbole, strDefinirSymbol)
        End If

        If Not lValidQTitre(0) Then
            OK = False
            Err_Q1Titre.SetError(txt_Q1Titre, strFalseTitre)
        ElseIf txt_Q1Titre.Text.Trim = "" Then
            OK = False
            Err_Q1Titre.SetError(txt_Q1Titre, strDefinirTitre)
        End If

        If Not lValidQTitre(1) Then
            OK = False
            Err_Q2Titre.SetError(txt_Q2Titre, strFalseTitre)
        ElseIf txt_Q2Titre.Text.Trim = "" Then
            OK = False
            Err_Q2Titre.SetError(txt_Q2Titre, strDefinirTitre)
        End If

        Return OK

    End Function

#Region " BOUTONS DU FORMULAIRE"

    ''' <summary>
    ''' Leaves without TransfertSaisie, so every edit made in this window is dropped from the
    ''' beam. The case being shown is still remembered.
    ''' </summary>
    Private Sub cmd_Annuler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Annuler.Click

        iComWnd = Enu_Fenetre.Annuler

        LastIndexWindow.Charges = iCas

        Me.Close()

    End Sub

    ''' <summary>
    ''' Nothing is stored and the window stays open unless every field validates.
    ''' </summary>
    Private Sub cmd_Valider_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Valider.Click

        If ValideSaisie() Then

            TransfertSaisie()

            ' In wizard mode the next window is the partial factors one; otherwise no window
            ' follows.
            If lWizard Then
                iComWnd = Enu_Fenetre.CoefficientsPartiels
            Else
                iComWnd = Enu_Fenetre.Nulle
            End If

            ' Remembers which case was on screen so the window can reopen on it.
            LastIndexWindow.Charges = iCas
            Me.Close()

        End If

    End Sub

    ''' <summary>
    ''' Validates and stores like Validate, then steps back to the lateral restraint window.
    ''' </summary>
    Private Sub cmd_Precedent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Precedent.Click


        If ValideSaisie() Then

            TransfertSaisie()

            iComWnd = Enu_Fenetre.MaintienLateral

            LastIndexWindow.Charges = iCas

            Me.Close()
        End If

    End Sub

    Private Sub Frm_Charges_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Leave

        MyFont.Dispose()

    End Sub
#End Region

    ''' <summary>
    ''' Wired to all four case buttons; each fires on both check and uncheck, and the current
    ''' case comes from whichever is checked. The lBuild guard avoids switching cases while the
    ''' form is being filled.
    ''' </summary>
    Private Sub opt_Qc_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles opt_G.CheckedChanged, opt_Qc.CheckedChanged, opt_Q2.CheckedChanged, opt_Q1.CheckedChanged

        If lBuild Then Exit Sub

        If opt_G.Checked Then
            iCas = 0
        ElseIf opt_Q1.Checked Then
            iCas = 1
        ElseIf opt_Q2.Checked Then
            iCas = 2
        ElseIf opt_Qc.Checked Then
            iCas = 3
        End If

        ' Set before AfficheCasEnCours, so the drawing for the newly shown case is refreshed.
        lMAJSphere = True

        AfficheCasEnCours()

    End Sub

    ''' <summary>
    ''' Giving focus to a symbol or title box makes its case the current one. The mapping is G =
    ''' 0, Q1 = 1, Q2 = 2, Qc = 3.
    ''' </summary>
    Private Sub Gestion_TextBoxEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_GSymbole.Enter, txt_GTitre.Enter, txt_Q1Symbole.Enter, _
        txt_Q1Titre.Enter, txt_Q2Symbole.Enter, txt_Q2Titre.Enter, txt_QCSymbole.Enter, txt_QcTitre.Enter

        Select Case sender.name
            Case txt_GSymbole.Name, txt_GTitre.Name
                iCas = 0
            Case txt_Q1Symbole.Name, txt_Q1Titre.Name
                iCas = 1
            Case txt_Q2Symbole.Name, txt_Q2Titre.Name
                iCas = 2
            Case txt_QCSymbole.Name, txt_QcTitre.Name
                iCas = 3
        End Select

        MAJ_LoadCases()

    End Sub

#Region " Symbole & Titre "

    ''' <summary>
    ''' Returns False as soon as another case, other than Indice, already has the trimmed
    ''' symbol. The comparison is case-sensitive. For example, Indice 1 with " Q" fails if case
    ''' 0 already holds "Q".
    ''' </summary>
    Private Function IsSymboleCompatible(ByVal Indice As Integer, ByVal Symbole As String) As Boolean

        'Verifie que le nouveau symbole n'est pas présent sur
        ' un deuxieme chargement
        Dim i As Integer
        Dim OK As Boolean

        OK = True

        i = -1

        ' i starts at -1 and is incremented first, so indices 0 to nbLoadCases − 1 are
        ' scanned. The loop ends early once OK turns False.
        While i < nbLoadCases - 1 And OK

            i += 1

            If i <> Indice Then

                OK = (Not (Symbole.Trim = MyCharges(i).Symbole))

            End If

        End While

        Return OK

    End Function

    ''' <summary>
    ''' Runs on every keystroke in the Q1 and Q2 symbol boxes. j is the case index (1 or 2) and
    ''' j − 1 is its slot in lValidQ.
    ''' </summary>
    Private Sub SymboleTextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_Q2Symbole.TextChanged, txt_Q1Symbole.TextChanged

        Dim j As Integer ' max 2 charges... indice : 1 ou 2

        If lBuild Then Exit Sub

        Select Case sender.name
            Case txt_Q1Symbole.Name
                j = 1
            Case txt_Q2Symbole.Name
                j = 2
        End Select

        If IsSymboleCompatible(j, sender.text) Then

            sender.forecolor = ColorOK.Couleur
            ' Stored trimmed, matching the trimmed comparison above.
            MyCharges(j).Symbole = sender.text.trim
            lValidQ(j - 1) = True
            Select Case j
                Case 1
                    Err_Q1Symbol.SetError(txt_Q1Symbole, "")
                Case 2
                    Err_Q2Symbol.SetError(txt_Q2Symbole, "")
            End Select


        Else
            ' On a clash the case keeps its previous symbol. Only the flag records the
            ' problem, and ValideSaisie reports it later.
            sender.forecolor = ColorError.Couleur
            lValidQ(j - 1) = False

        End If

    End Sub


    ''' <summary>
    ''' Same scan as IsSymboleCompatible, but titles are compared without regard to case: "Wind"
    ''' clashes with "WIND". Only the new title is trimmed; the stored titles are compared as
    ''' they are.
    ''' </summary>
    Private Function IsTitreCompatible(ByVal Indice As Integer, ByVal Titre As String) As Boolean

        'Verifie que le nouveau titre n'est pas présent sur
        ' un deuxieme chargement
        Dim i As Integer
        Dim OK As Boolean

        OK = True

        i = -1

        While i < nbLoadCases - 1 And OK

            i += 1

            If i <> Indice Then

                OK = (Not (Titre.Trim.ToUpper = MyCharges(i).Titre.ToUpper))

            End If

        End While

        Return OK
    End Function

    ''' <summary>
    ''' Title counterpart of SymboleTextChanged, using lValidQTitre(j − 1).
    ''' </summary>
    Private Sub TitreTextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_Q2Titre.TextChanged, txt_Q1Titre.TextChanged
        Dim j As Integer ' max 2 charges... indice : 1 ou 2

        If lBuild Then Exit Sub

        Select Case sender.name
            Case txt_Q1Titre.Name
                j = 1
            Case txt_Q2Titre.Name
                j = 2
        End Select

        If IsTitreCompatible(j, sender.text) Then

            sender.forecolor = ColorOK.Couleur
            ' A rejected title leaves the case's previous title in place.
            MyCharges(j).Titre = sender.text.trim
            lValidQTitre(j - 1) = True
            Select Case j
                Case 1
                    Err_Q1Titre.SetError(txt_Q1Titre, "")
                Case 2
                    Err_Q2Titre.SetError(txt_Q2Titre, "")
            End Select

        Else
            sender.forecolor = ColorError.Couleur
            lValidQTitre(j - 1) = False

        End If

    End Sub

#End Region

    ''' <summary>
    ''' Shows the self-weight dialog modally and disposes it once closed.
    ''' </summary>
    Private Sub cmd_InfoPP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_InfoPP.Click

        Frm_InfoPoidsPoutre.ShowDialog()
        Frm_InfoPoidsPoutre.Dispose()

        ' Afterwards the self-weight line load is recomputed and load 0 is shown again.
        ' Reactions and internal forces are then refreshed, and the drawing is
        ' invalidated.
        MAJ_ChargeLineicPP()

        AfficherChargeLineiqueI(0)

        MAJ_Reactions()
        MAJ_MVNInternes()
        img_Dessin.Invalidate()

    End Sub

End Class
