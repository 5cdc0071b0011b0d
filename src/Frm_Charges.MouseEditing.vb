Option Explicit On

Partial Public Class Frm_Charges
    Inherits System.Windows.Forms.Form

    '''<summary>génère les positions des sections entre A et B (portée) (rg1331)</summary>
    Public Sub GenereSections()
        ' While diagrams are shown, builds the ordered list of section positions: it starts from
        ' the beam's own points via PointsSinguliers, then merges in the position of every point
        ' load and both ends of every distributed load through AddSection. If no diagram is on,
        ' xSection and nSections are left as they are.
        Dim x As Single
        If lDiagramme Then
            ' The final True argument is passed as it stands; the load positions added below go
            ' into the same xSection array and nSections count.
            tabPoutres(iPoutreEnCours).PointsSinguliers(xSection, nSections, True)
            For i As Integer = 0 To MyCharges(iCas).PonctualLoads.Count - 1
                ' During a drag, the load being moved contributes xNew, its live position, rather
                ' than its stored xPos. All other loads use their stored values.
                If (lDropComp) And (iForceM = i) Then
                    x = CSng(xNew)
                Else
                    x = CSng(MyCharges(iCas).PonctualLoads(i).xPos)
                End If
                ' AddSection ignores a position already present within its tolerance, so two loads
                ' at the same x add only one section.
                AddSection(xSection, nSections, x, Portee)
            Next
            ' Each distributed load adds two sections, one for each end. During a drag, only the
            ' grabbed end (iLineicG 0 for xPos1, 1 for xPos2) takes xNew.
            For i As Integer = 0 To MyCharges(iCas).DistributedLoads.Count - 1
                'test si composante gauche doit se déplacer et boite du milieu
                If (lDropComp) And (iLineic = i) And (iLineicG = 0) Then
                    x = CSng(xNew)
                Else
                    x = CSng(MyCharges(iCas).DistributedLoads(i).xPos1)
                End If
                AddSection(xSection, nSections, x, Portee)

                'test si composante droite doit se déplacer
                If (lDropComp) And (iLineic = i) And (iLineicG = 1) Then
                    x = CSng(xNew)
                Else
                    x = CSng(MyCharges(iCas).DistributedLoads(i).xPos2)
                End If

                ' The right end is merged after the left end, so a zero-length load adds a single
                ' section.
                AddSection(xSection, nSections, x, Portee)
            Next
            'nécessaire pour les forces internes (Vepsilon)
            If tabPoutres(iPoutreEnCours).Type = 3 Then
                ' For beam type 3, the section at exactly half the span must exist. nMiddle
                ' records its index in xSection for the internal-force step.
                Dim lTrouve As Boolean
                Dim ind As Integer
                'on vérifie que l'on dispose de la section au milieu (milieu ou portée horizontale)
                'pour assurer ensuite le calcul des effots internes
                lTrouve = False
                ' The search starts at -1 so the first test reads index 0. It stops at the first
                ' section within EPSILON of Portee / 2.
                ind = -1
                While (ind < nSections - 1) And (Not lTrouve)
                    ind += 1
                    lTrouve = Math.Abs(xSection(ind) - Portee / 2) < EPSILON
                End While
                ' If no match is found, the loop has run to the end, so nMiddle is left at
                ' nSections - 1 after the message box.
                If Not lTrouve Then
                    MessageBox.Show("Nmiddle non trouvé")
                End If
                nMiddle = ind
            End If
        End If 'lDiagramme
    End Sub

    '''<summary>Ajoute une section(force ponctuelle, charge_linéique) (rg1284)</summary>
    Public Sub AddSection(ByRef xSection() As Double, ByRef nSections As Integer, ByVal xNew As Double, ByVal Longueur As Double)
        ' Inserts xNew into the ascending array xSection at its sorted place. It grows the array
        ' by one and raises nSections, unless a section already lies within 0.0001 of xNew.
        Dim i As Integer
        Dim lExist As Boolean
        Dim EPSILON As Double
        lExist = False
        i = 0
        ' This local tolerance is used here in place of the EPSILON that GenereSections reads.
        EPSILON = 0.0001F
        ' A value matching the first section is treated as already present, and nothing is
        ' inserted.
        If Math.Abs(xNew - xSection(0)) < EPSILON Then
            lExist = True
        End If
        ' Scans forward for the first section that is not smaller than xNew, less the tolerance.
        ' If xNew lies beyond the last section by more than the tolerance, lExist stays False and
        ' nothing is added.
        While (i < nSections - 1) And Not lExist
            i += 1
            lExist = xSection(i) + EPSILON > xNew
        End While
        ' Example: xSection = {0, 2, 5}, nSections = 3, xNew = 3. The scan stops at i = 2, because
        ' 5 is not below 3. The array grows to four elements, 5 moves to index 3, and 3 is written
        ' at index 2, giving {0, 2, 3, 5}.
        If lExist Then
            'si l'on a trouvé une valeur proche et qu'elle n'est pas à l'extérieur
            If Math.Abs(xNew - xSection(i)) > EPSILON Then
                ' ReDim with upper bound nSections gives nSections + 1 elements, which is exactly
                ' one more slot.
                ReDim Preserve xSection(nSections)
                nSections += 1
                ' Shifts from the top down to i, so each value is copied before it is overwritten.
                For k As Integer = nSections - 1 To i Step -1
                    xSection(k) = xSection(k - 1)
                Next
                xSection(i) = xNew
            End If
        End If
    End Sub

    '''<summary> Gestionnaire évènement click bouton des moments (rg1320)</summary>
    Private Sub GestionClickBtnMoment(ByVal sender As Object, ByVal e As EventArgs) _
        Handles btn_Moment.Click

        ' Each diagram button toggles its own flag. The three flags are independent, so any
        ' combination of moment, shear and normal diagrams can be shown.
        lMoment = Not lMoment 'change l'état de sélection en fond de sélection
        'affiche l'état correspondant du bouton
        btn_Moment.Checked = lMoment

        ' lDiagramme must be updated before GenereSections, because that method does nothing
        ' unless at least one diagram is on.
        lDiagramme = (lMoment Or lShear) Or lNormal
        ' The order is: section positions first, then internal forces, then a repaint. The three
        ' diagram handlers share this order.
        GenereSections()
        MAJ_MVNInternes()
        img_Dessin.Invalidate()

    End Sub

    '''<summary> Gestionnaire évènement click bouton des efforts tranchants (rg1321)</summary>
    Private Sub GestionClickBtnShear(ByVal sender As Object, ByVal e As EventArgs) _
        Handles btn_EffortT.Click

        ' Same toggle-and-recompute sequence as the moment button, for the shear diagram.
        lShear = Not lShear 'change l'état de sélection en fond de sélection
        'affiche l'état correspondant du bouton
        btn_EffortT.Checked = lShear
        lDiagramme = (lMoment Or lShear) Or lNormal
        GenereSections()
        MAJ_MVNInternes()
        img_Dessin.Invalidate()

    End Sub

    '''<summary> Gestionnaire évènement click bouton des efforts normaux (rg1322)</summary>
    Private Sub GestionClickBtnNormal(ByVal sender As Object, ByVal e As EventArgs) _
        Handles btn_EffortN.Click

        ' Same toggle-and-recompute sequence, for the normal-force diagram.
        lNormal = Not lNormal 'change l'état de sélection en fond de sélection
        'affiche l'état correspondant du bouton
        btn_EffortN.Checked = lNormal
        lDiagramme = (lMoment Or lShear) Or lNormal
        GenereSections()
        MAJ_MVNInternes()
        img_Dessin.Invalidate()

    End Sub

    '''<summary> Gestionnaire évènement click bouton d'attraction (rg1324)</summary>
    Private Sub GestionClickBtnAttraction(ByVal sender As Object, ByVal e As EventArgs) _
        Handles btn_Attraction.Click

        ' lSingulier turns snapping to the key points on or off; NouvelleXSection reads it during
        ' drags. Only a repaint is needed, because no load moves.
        lSingulier = Not lSingulier 'modifie l etat de l'attraction
        btn_Attraction.Checked = lSingulier
        img_Dessin.Invalidate()

    End Sub

    '''<summary> Gestionnaire évènement click bouton des forces ponctuelles ou linéiques (rg1323)</summary>
    Private Sub GestionClickBtnFPouQ(ByVal sender As Object, ByVal e As EventArgs) _
        Handles btn_ForcePonctuelle.Click, btn_Linear.Click

        ' One handler serves both buttons. It tells them apart by the sender's Name property.
        Select Case sender.name
            Case btn_ForcePonctuelle.Name
                ActivateForcePorL(True)
            Case btn_Linear.Name
                ActivateForcePorL(False)
        End Select

    End Sub

    '''<summary> Gestion du style d'affichage des forces (rg1315)</summary>
    Private Sub ActivateForcePorL(ByVal lForceP As Boolean)

        ' lSelectF sets which kind of load the mouse hit-test and drag act on: point loads when
        ' True, distributed loads when False. The two buttons are kept mutually exclusive.
        lSelectF = lForceP 'action à partir des forces ponctuelles
        btn_Linear.Checked = Not lSelectF
        btn_ForcePonctuelle.Checked = lSelectF
        ' Raises the flag that asks for the attraction zones to be rebuilt for the newly selected
        ' kind of load.
        lMAJSphere = True

        'déclencher le dessin à partir de la méthode paint
        img_Dessin.Invalidate()

    End Sub

    '''<summary> Test si la souris est sur la flèche de la force ponctuelle ou le vecteur réaction(rg1235)</summary>
    Private Function IsSurFlecheP(ByRef MyArrow As strucAffFleche, _
                                           ByVal xReel As Single, ByVal yReel As Single, _
                                           ByVal dAttrac As Single) As Boolean

        Dim dNormale As Single
        Dim dFlecheLneSquare As Single 'eviter d'extraire la racine carrée de Longeur
        Dim dAbsfleche As Single 'distance à la flèche lorsque l'on se dirige selon son axe

        ' A point counts as on the arrow only if it passes three tests. It must be no farther from
        ' the arrow's start than the arrow's length. It must lie within dAttrac of the arrow's
        ' line. It must lie on the forward side of the start. Any failed test clears the result.
        IsSurFlecheP = True

        ' Any exception raised during the tests makes the function return False.
        Try 'division par zéro en cas de flèche complétement cuite.

            ' Compares squared distances with the squared Norme, which avoids a square root.
            dFlecheLneSquare = CSng((xReel - MyArrow.x0) ^ 2 + (yReel - MyArrow.y0) ^ 2)
            If dFlecheLneSquare > MyArrow.Norme ^ 2 Then
                IsSurFlecheP = False
            End If

            ' The perpendicular distance from the point to the line a·x + b·y + c = 0.
            dNormale = CSng(Math.Abs(MyArrow.a * xReel + MyArrow.b * yReel + MyArrow.c) / Math.Sqrt(MyArrow.a ^ 2 + MyArrow.b ^ 2))
            If dNormale > dAttrac Then
                IsSurFlecheP = False
            End If

            ' The projection of the point onto the arrow's unit direction (nx, ny). Example: an
            ' arrow starting at (0,0) with direction (0,1) and line x = 0, with dAttrac = 2. The
            ' point (1,5) passes all three tests. The point (1,-5) has a projection of -5, so it
            ' is rejected.
            dAbsfleche = ((xReel - MyArrow.x0) * MyArrow.nx + (yReel - MyArrow.y0) * MyArrow.ny)
            If dAbsfleche < 0 Then
                IsSurFlecheP = False
            End If

        Catch ex As Exception
            IsSurFlecheP = False
        End Try

    End Function

    '''<summary>gestion de qui se passe les cursers de la souris</summary>
    '''<remarks>lSelectF lorsqil s'agit des forces ponctuelles</remarks>
    Private Sub WhereIsTheMouse()
        'lSelectF en mode force ponctuelle, sinon forces lineiques
        Dim ind As Integer
        Dim dAttract As Single
        Dim OldValueForce As Integer
        Dim lSur As Boolean
        Dim lSurG As Boolean

        ' The previously highlighted point load is kept here so its edit box can be returned to
        ' the normal colour when the hover moves away.
        OldValueForce = iForceM

        ' While lBuild is set, hit-testing is skipped, so the selection indices keep their current
        ' values.
        If lBuild Then Exit Sub

        ' Mouse pixels are converted to model coordinates, because the arrow geometry in
        ' tabAffFleche, tabAffNormal and tabAffLineic is compared in those units.
        xReel = xUnivers(MyParAff, xSouris)
        yReel = yUnivers(MyParAff, ySouris)

        ' All selection state is cleared before testing. When nothing is hit, iForceM and iLineic
        ' stay at -1 and lSelectNormal stays False.
        iForceM = -1
        lSelectNormal = False 'on passera à vrai si en mode ponctuel et si les normales sont appliquées
        iLineic = -1
        iLineicG = -1 'composante gauche et droite

        Try
            If lSelectF Then 'mode forces ponctuelles (pas les moments)

                dAttract = SphereAttract

                lSur = False
                ind = -1
                ' The first arrow hit, in list order, wins when arrows overlap.
                While (ind < MyCharges(iCas).PonctualLoads.Count - 1) And (Not lSur)
                    ind += 1

                    lSur = IsSurFlecheP(tabAffFleche(ind), CSng(xReel), CSng(yReel), dAttract)

                End While

                If lSur Then
                    'seulement si l'on est sur la flèche
                    iForceM = ind
                    ' The edit box of the hovered load is highlighted only when the hovered load
                    ' changes, and the old one is given the fixed colour again.
                    If iForceM <> OldValueForce Then
                        tabTxt_FInd(iForceM).BackColor = ColorSelect.Couleur

                        If OldValueForce >= 0 Then
                            tabTxt_FInd(OldValueForce).BackColor = ColorFixe.Couleur
                        End If
                    End If
                    ' Clearing OldValueForce here stops the reset at the end of the method from
                    ' undoing the highlight just set.
                    OldValueForce = -1
                Else
                    'on teste si l'on est sur les normales à la fibre neutre cas 1.1.1.10
                    If MyCharges(iCas).EndNormal <> 0 Then
                        ' The two end normal-force arrows (indices 0 and 1) are tested only when
                        ' no point load was hit and an end normal force is applied.
                        ind = -1
                        While (ind < 1) And (Not lSur)
                            ind += 1
                            lSur = IsSurFlecheP(tabAffNormal(ind), CSng(xReel), CSng(yReel), dAttract)
                        End While
                        lSelectNormal = lSur
                    End If
                End If
            Else
                ' In distributed-load mode, each load has two grab handles, one at each end.
                dAttract = SphereAttract

                Dim lSurD As Boolean
                lSurG = False
                lSurD = False
                ind = -1
                ' The loop stops at the first load whose left or right handle is hit. If both
                ' handles are hit, the left one takes priority.
                While (ind < MyCharges(iCas).DistributedLoads.Count - 1) And Not (lSurG Or lSurD)
                    ind += 1
                    lSurG = IsSurFlecheP(tabAffLineic(ind, 0), CSng(xReel), CSng(yReel), dAttract)
                    lSurD = IsSurFlecheP(tabAffLineic(ind, 1), CSng(xReel), CSng(yReel), dAttract)
                End While
                If lSurG Then
                    iLineic = ind
                    iLineicG = 0
                Else
                    If lSurD Then
                        iLineic = ind
                        iLineicG = 1
                    Else
                        'la souris n'est pas sur une charge linéique
                    End If
                End If
            End If

            ' Reached with OldValueForce still set only when no point load is hovered now, so the
            ' previous highlight is removed.
            If OldValueForce >= 0 Then tabTxt_FInd(OldValueForce).BackColor = ColorFixe.Couleur
        Catch ex As Exception

        End Try

    End Sub

    '''<summary> Vérifier que le curseur de la souris est sur la force pour tenter un déplacement (rg1330)</summary>
    Private Sub img_Dessin_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) _
        Handles img_Dessin.MouseDown
        ' A left click over a hovered item toggles lDropComp to start a drag. MouseUp clears it
        ' and commits the position. The hover indices set by WhereIsTheMouse decide what is
        ' dragged.
        If e.Button = MouseButtons.Left Then

            If iForceM >= 0 Then 'pour le relevé des forces

                ' When the drag starts, the pixel start xInitial and the load's original position
                ' xForceRef are recorded. NouvelleXSection adds the mouse displacement since
                ' xInitial to xForceRef.
                lDropComp = Not lDropComp
                If lDropComp Then
                    'si la force approchée est sélectionné, le clic de souris détermine le dépose
                    'si la composante a été attrapée sur la flèche
                    xInitial = e.X
                    xNew = xUnivers(MyParAff, e.X)
                    xForceRef = MyCharges(iCas).PonctualLoads(iForceM).xPos

                    ' On a curved beam, the start point is passed through CoordonneesPolaires. The
                    ' x value it leaves becomes xInitial, so later moves are measured in the same
                    ' converted coordinates.
                    If lCourbe Then
                        'calculer les coordonnées correspondantes
                        yNew = yUnivers(MyParAff, e.Y) 'en mm
                        CoordonneesPolaires(xNew, yNew)
                        xInitial = xNew 'coordonnées en mm
                    End If
                End If

            Else 'if iforce >=0 sinon
                If lSelectNormal Then
                    'on ne souhaite pas limiter le déplacement de la normale selon X
                    'car le choix des normales ne s'effectue dans l'activité des forces
                    'les forces sont vérifiées à la frappe du clavier.
                    lDropComp = Not lDropComp
                    ' For an end normal force, only the start point is recorded. The drag changes
                    ' the force's level (flange or axis), not its x position. xNew is later used
                    ' to choose the beam end in NouvelleYPosition.
                    If lDropComp Then
                        yInitial = e.Y
                        yNew = yUnivers(MyParAff, e.Y)
                        xNew = xUnivers(MyParAff, e.X)
                    End If
                Else 'if normal sinon
                    ' For a distributed load, the reference is the stored position of whichever
                    ' end was grabbed.
                    If iLineic >= 0 Then
                        lDropComp = Not lDropComp
                        If lDropComp Then
                            xInitial = e.X
                            'déplacement décomposé selon X
                            xNew = xUnivers(MyParAff, e.X)
                            If iLineicG = 0 Then
                                xForceRef = MyCharges(iCas).DistributedLoads(iLineic).xPos1
                            Else
                                xForceRef = MyCharges(iCas).DistributedLoads(iLineic).xPos2
                            End If
                        End If
                    End If
                End If 'if normal
            End If 'if iforce

        End If

    End Sub

    '''<summary> Vérifier que le curseur de la souris est sur la force pour tenter un déplacement (rg1329)</summary>
    Private Sub img_Dessin_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) _
        Handles img_Dessin.MouseUp

        Dim lOut As Boolean

        If lDropComp Then
            ' Clearing the drag flag first makes GenereSections, called below, use stored
            ' positions rather than xNew.
            lDropComp = False
            ' The final position is clamped to the span once more before it is stored, and its
            ' edit box is marked valid.
            If iForceM > -1 Then
                'mise à jour des infos de la charge concentrée
                MyCharges(iCas).PonctualLoads(iForceM).xPos = BorneXSection(CSng(xNew), lOut)
                ' lBuild stays set through the whole update, so text-change handlers fired by the
                ' refreshed edit boxes return at once.
                lBuild = True 'évite la ré-entrée dans la mise à jour de la force concentrée
                MiseAJourChargeConcentreesI(iForceM) 'contournement du disposition de verrouillage
                tabTxt_FxPos(iForceM).ForeColor = ColorOK.Couleur

                ' The recalculation order is the same across this form: support reactions, then
                ' section positions, then internal forces.
                MAJ_Reactions() 'recalcul des réactions d'appui
                GenereSections() 'génération des positions des forces ponctuelles
                MAJ_MVNInternes() 'recalcul des forces internes (NVM)

                lBuild = False
                lMAJSphere = True
                img_Dessin.Invalidate()
            ElseIf iLineic > -1 Then
                ' iLineicG tells which end was being dragged. After a crossing swap in MouseMove,
                ' it already points to the end now under the mouse.
                If iLineicG = 0 Then
                    MyCharges(iCas).DistributedLoads(iLineic).xPos1 = BorneXSection(CSng(xNew), lOut)
                    tabTxt_Qx1Pos(iLineic).ForeColor = ColorOK.Couleur
                Else
                    MyCharges(iCas).DistributedLoads(iLineic).xPos2 = BorneXSection(CSng(xNew), lOut)
                    tabTxt_Qx2Pos(iLineic).ForeColor = ColorOK.Couleur
                End If
                lBuild = True
                MiseAJourChargeLineiqueI(iLineic)

                MAJ_Reactions() 'recalcul des réactions d'appui
                GenereSections() 'génération des positions des forces ponctuelles
                MAJ_MVNInternes() 'recalcul des forces internes (NVM)

                lBuild = False
                lMAJSphere = True
                img_Dessin.Invalidate()
            ElseIf lSelectNormal Then
                ' The level of the normal force was already set during the move. Here only the
                ' combo box and the results are refreshed.
                MAJ_CmbNLocation()

                MAJ_Reactions() 'recalcul des réactions d'appui
                MAJ_MVNInternes() 'recalcul des forces internes (NVM)

                img_Dessin.Invalidate()
            End If
        End If

    End Sub

    '''<summary> Vérifier que le curseur de la souris est sur la force pour tenter un déplacement (rg1328)</summary>
    Private Sub img_Dessin_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) _
        Handles img_Dessin.MouseMove

        Dim lOut As Boolean
        Dim nLocation As Cls_Chargement.Enu_EndForce

        ' The last pixel position is kept for WhereIsTheMouse, which reads xSouris and ySouris.
        xSouris = e.X
        ySouris = e.Y

        'si la force est fixée à ses extrémités
        'en cours d'activité de déplacement de force
        If lDropComp Then
            ' While dragging a point load, the model is updated on every move. Reactions and
            ' diagrams therefore follow the mouse live, not only on release.
            If iForceM > -1 Then 'pour les forces ponctuelles

                'conversion en coordonnées réelles
                xNew = NouvelleXSection(e.X, e.Y, lOut)
                'mise à jour des infos de la charge concentrée
                MyCharges(iCas).PonctualLoads(iForceM).xPos = xNew

                MAJ_Reactions() 'recalcul des réactions d'appui
                GenereSections() 'génération des positions des forces ponctuelles
                MAJ_MVNInternes() 'recalcul des forces internes (NVM)

            Else 'if iforce > -1 sinon

                '*** gestion des efforts normaux selon hauteur de position de la poutre
                If lSelectNormal Then 'alors l'on déplace une normale
                    'conversion en coordonnées réelles
                    nLocation = NouvelleYPosition(e.Y, CSng(xNew))
                    ' Results are recomputed only when the pointer crosses into another level
                    ' band, not on every move.
                    If nLocation <> MyCharges(iCas).EndNLocation Then

                        MyCharges(iCas).EndNLocation = nLocation 'mise à jour du type
                        MAJ_CmbNLocation() 'mise à jour de la combo

                        MAJ_Reactions() 'recalcul des réactions d'appui
                        MAJ_MVNInternes() 'recalcul des forces internes (NVM)
                    End If
                    'on ne souhaite pas limiter le déplacement de la normale selon X
                    'car le choix des normales ne s'effectue dans l'activité des forces
                    'les forces sont vérifiées à la frappe du clavier.
                Else
                    ' A distributed-load end follows the mouse. If it crosses the opposite end,
                    ' both positions and both intensities are swapped. This keeps xPos1 at or left
                    ' of xPos2 with each intensity still tied to its point.
                    If iLineic > -1 Then 'alors l'on déplace une force linéique
                        xNew = NouvelleXSection(e.X, e.Y, lOut)
                        If iLineicG = 0 Then
                            ' Example: xPos1 = 2, xPos2 = 5, and the left end is dragged to 6. The
                            ' swap gives xPos1 = 5 and xPos2 = 6, and iLineicG becomes 1, so
                            ' further moves update xPos2.
                            MyCharges(iCas).DistributedLoads(iLineic).xPos1 = xNew
                            'déplacement de gauche à droite
                            If xNew > MyCharges(iCas).DistributedLoads(iLineic).xPos2 Then
                                'rangement pour les opérations de dimensionnements,
                                'de gauche à droite
                                SwitchValeurs(MyCharges(iCas).DistributedLoads(iLineic).ForceQ1, _
                                            MyCharges(iCas).DistributedLoads(iLineic).ForceQ2)
                                ' The positions are swapped after the intensities. Both swaps
                                ' happen under the same crossing test, so the pairing is kept.
                                SwitchValeurs(MyCharges(iCas).DistributedLoads(iLineic).xPos1, _
                                            MyCharges(iCas).DistributedLoads(iLineic).xPos2)
                                'changement du côté du déplacement de la souris
                                iLineicG = 1
                            End If
                        Else
                            ' This mirrors the left-end case: dragging the right end past xPos1
                            ' swaps the two ends, and control passes to the left end.
                            MyCharges(iCas).DistributedLoads(iLineic).xPos2 = xNew
                            'déplacement de droite à gauche
                            If xNew < MyCharges(iCas).DistributedLoads(iLineic).xPos1 Then
                                'rangement pour les opérations de dimensionnements
                                'de droite à gauche
                                SwitchValeurs(MyCharges(iCas).DistributedLoads(iLineic).ForceQ1, _
                                            MyCharges(iCas).DistributedLoads(iLineic).ForceQ2)
                                SwitchValeurs(MyCharges(iCas).DistributedLoads(iLineic).xPos1, _
                                            MyCharges(iCas).DistributedLoads(iLineic).xPos2)
                                'changement du côté du déplacement de la souris
                                iLineicG = 0
                            End If
                        End If

                        ' The swap is done before recalculation, so reactions and diagrams always
                        ' see an ordered load.
                        MAJ_Reactions() 'recalcul des réactions d'appui
                        GenereSections() 'génération des positions des forces ponctuelles
                        MAJ_MVNInternes() 'recalcul des forces internes (NVM)

                    End If
                End If '1.1.10.1.1.1 else

            End If 'iforce > -1
            'affichage de la graphique
            img_Dessin.Invalidate()
            ' lOut is True when the position was clamped at a span limit. The No cursor then shows
            ' that the mouse is outside the allowed range. For a normal-force drag, lOut is not
            ' set by this method.
            If lOut Then
                img_Dessin.Cursor = Cursors.No
            Else
                If (iForceM > -1) Or (iLineic > -1) Then
                    img_Dessin.Cursor = MyCursor
                Else
                    If lSelectNormal Then
                        img_Dessin.Cursor = MyCursorV
                    End If
                End If
            End If
        Else
            ' When not dragging, hover detection runs instead.
            WhereIsTheMouse()
            If lSelectF Then
                ' A repaint is requested only when the hovered item changes, which avoids
                ' redrawing on every mouse move.
                If (iPrevForceM <> iForceM) Or (lPrevSelectNormal <> lSelectNormal) Then
                    img_Dessin.Invalidate()
                    iPrevForceM = iForceM
                    lPrevSelectNormal = lSelectNormal
                End If

                'changement du curseur
                If iForceM >= 0 Then
                    img_Dessin.Cursor = MyCursor
                Else
                    If lSelectNormal Then
                        img_Dessin.Cursor = MyCursorV
                    Else
                        img_Dessin.Cursor = Cursors.Default
                    End If
                End If
            Else
                ' In distributed mode, a change of handle on the same load also counts as a change
                ' and triggers a repaint.
                If (iLineic <> iPrevLineic) Or (iLineicG <> iPrevLineicG) Then
                    img_Dessin.Invalidate()
                    iPrevLineic = iLineic
                    iPrevLineicG = iLineicG
                End If
                'changement style du curseur
                If iLineic >= 0 Then
                    img_Dessin.Cursor = MyCursor
                Else
                    img_Dessin.Cursor = Cursors.Default
                End If
            End If
        End If

    End Sub

    '''<summary>Actualise la position de la nouvelle position compte tenu de la contrainte de positionement</summary>
    Private Function NouvelleYPosition(ByVal ySouris As Single, ByVal xReel As Single) As Cls_Chargement.Enu_EndForce

        Dim yMin, yMax, yS As Single

        ' Sorts the pointer height into three bands. Below yMin, the force is on the lower flange.
        ' From yMin to yMax, it is on the beam axis. Above yMax, it is on the upper flange.
        yS = CSng(yUnivers(MyParAff, ySouris))

        ' The left half of the span uses the heights at the origin. The right half shifts both
        ' limits by the bottom fibre level at x = Portee.
        If xReel < Portee / 2 Then
            yMin = CSng(tabPoutres(iPoutreEnCours).HMembInfOri / 2)
            yMax = CSng(tabPoutres(iPoutreEnCours).HMembInfOri + (tabPoutres(iPoutreEnCours).HauteurOri - tabPoutres(iPoutreEnCours).HMembInfOri) / 2)
        Else
            ' Example: HMembInfOri = 20 and HauteurOri = 300 give yMin = 10 and yMax = 20 + 140 =
            ' 160. With no shift, yS = 100 falls on the beam axis and yS = 200 on the upper
            ' flange.
            yMin = CSng(tabPoutres(iPoutreEnCours).YFibreInferieure(Portee) + tabPoutres(iPoutreEnCours).HMembInfOri / 2)
            yMax = CSng(tabPoutres(iPoutreEnCours).YFibreInferieure(Portee) + tabPoutres(iPoutreEnCours).HMembInfOri + (tabPoutres(iPoutreEnCours).HauteurOri - tabPoutres(iPoutreEnCours).HMembInfOri) / 2)
        End If

        If yS > yMax Then
            Return Cls_Chargement.Enu_EndForce.UpperFlange
        Else
            If yS > yMin Then
                Return Cls_Chargement.Enu_EndForce.BeamAxis
            Else
                Return Cls_Chargement.Enu_EndForce.LowerFlange
            End If
        End If

    End Function

    '''<summary>Ajuste la position de la nouvelle position (Xreel,Yreel)</summary>
    '''<remarks>cas des forces ponctuelles conservées code de libre arbitre du concepteur</remarks>
    '''<param name="lOut"  >véritable si la force est placée hors du domaine admissible</param>
    '''<param name="xSouris"  >position en X de la souris</param>
    '''<param name="ySouris"  >position en Y de la souris</param>
    '''<returns>la nouvelle position dans le domaine de validité</returns>
    Private Function NouvelleXSection(ByVal xSouris As Double, ByVal ySouris As Double, ByRef lOut As Boolean) As Single

        ' The new position is the reference position plus the mouse displacement. It then goes
        ' through three steps in order: grid rounding, snapping to key points, and clamping to the
        ' span. Snapping comes after the grid, so a snapped key point overrides the grid value.
        Dim xReel, yReel, Raw As Single
        Dim i As Short

        ' On a curved beam, the displacement is measured in the x value left by
        ' CoordonneesPolaires, matching the xInitial stored on mouse down.
        If lCourbe Then
            xReel = CSng(xUnivers(MyParAff, xSouris))
            yReel = CSng(yUnivers(MyParAff, ySouris))
            CoordonneesPolaires(xReel, yReel)
            'LA COORDONNEE ANGULAIRE SE TROUVE DANS XREEL
            'LE RAYON EST DANS YREEL
            Raw = CSng(xForceRef + (xReel - xInitial))
        Else
            ' On a straight beam, the pixel displacement is divided by the drawing scale CRed.
            ' Example: xForceRef = 2000, xInitial = 100, xSouris = 150 and CRed = 0.05 give Raw =
            ' 2000 + 50 / 0.05 = 3000.
            Raw = CSng(xForceRef + (xSouris - xInitial) / MyParAff.CRed)
        End If

        ' Reset on every call, so lAttraction reports only whether this move snapped.
        lAttraction = False

        'cas de la règle pour aligner les positions
        If lRegle Then
            ' Rounds to the nearest multiple of xRegle. Example: with xRegle = 250, Raw = 3120
            ' gives 12.48, which rounds to 12, so Raw = 3000. Math.Round sends exact halves to the
            ' even multiple.
            Raw = CSng(xRegle * Math.Round(Raw / xRegle))
        End If

        If lSingulier Then
            i = -1
            ' The first key point within dAttraction captures the position, even if a later one is
            ' closer.
            While i < nbPoints - 1 And Not lAttraction
                i += 1S
                'version non optimisé dépendance de l'unité
                lAttraction = Math.Abs(xPoints(i) - Raw) < dAttraction
                If lAttraction Then
                    ' The snapped value is shown in etq_Test.
                    Raw = CSng(xPoints(i))
                    etq_Test.Text = "Attraction " & CStr(Raw)
                End If
            End While
        End If

        'ajustement dans le domaine défini par la poutre
        Return BorneXSection(Raw, lOut)

    End Function

    '''<summary>ajuste la nouvelle position de la section dans les limites du modèle</summary>
    '''<remarks>case des forces ponctuelles, linéique, création, modification d'une force</remarks>
    '''<param name="lOut"  >renvoie vrai si la position est modifiée</param>
    '''<param name="xNewLoc"  >nouvelle position de x en coordonnées réelles ou angulaire en courbe</param>
    '''<returns>la nouvelle position dans le domaine de validité</returns>
    Private Function BorneXSection(ByVal xNewLoc As Single, ByRef lOut As Boolean) As Single


        Dim xReel As Single 'new position x resultante 
        xReel = xNewLoc

        ' Clamps a position to the admissible range and sets lOut when clamping occurred. Values
        ' inside the range come back unchanged with lOut False.
        lOut = False

        ' On a curved beam, the position is an angle limited to plus or minus half of
        ' AnglePoutreCourbe, centred on zero.
        If lCourbe Then

            'correctif lorsque l'on shunte les forces
            'en bordure de fleche
            If xReel < -AnglePoutreCourbe / 2 Then
                xReel = CSng(-AnglePoutreCourbe / 2)
                lOut = True
            End If
            If xReel > AnglePoutreCourbe / 2 Then
                xReel = CSng(AnglePoutreCourbe / 2)
                lOut = True
            End If

        Else
            ' On a straight beam, the range is 0 to Portee. Example: with Portee = 6000, an input
            ' of 6200 returns 6000 with lOut True, and -50 returns 0 with lOut True.
            If xReel < 0 Then
                xReel = 0
                lOut = True
            End If
            If xReel > Portee Then
                xReel = CSng(Portee)
                lOut = True
            End If
        End If

        Return xReel
    End Function

    '''<summary>permet de masquer ou d'afficher le bouton d'ajout de supression d'une force linéique</summary>
    Private Sub MAJ_AjouterSupprimerFLineique()

        Dim i As Integer

        'le nombre minimal de force linéique est fonction du chargement
        '1 pour le cas 0, 0 pour les autres

        i = 0
        ' Load case 0 must keep at least one distributed load, while the other cases may have
        ' none. This floor must match the one in SupprimerChargeLineique.
        If iCas = 0 Then
            i = 1
        End If

        'modification de l'état du bouton d'ajout ou de supression
        'FORCES LINEIQUES
        cmd_QAjouter.Enabled = (MyCharges(iCas).DistributedLoads.Count < nQmax)
        ' Each button is enabled strictly by the current count, so this must be called after every
        ' add or remove.
        cmd_QSupprimer.Enabled = (MyCharges(iCas).DistributedLoads.Count > i)

    End Sub

    '''<summary>supression d'une force linéique (poids propre ou poids du tablier)(rg1327)</summary>
    Private Sub SupprimerChargeLineique(ByVal sender As Object, ByVal e As EventArgs) Handles cmd_QSupprimer.Click

        Dim i As Integer

        i = 0
        If iCas = 0 Then
            i = 1
        End If

        ' Only the last distributed load is ever removed, so the remaining indices stay aligned
        ' with their edit rows.
        If MyCharges(iCas).DistributedLoads.Count > i Then

            'retrait de la force linéique qui est masquée de fait
            MyCharges(iCas).DistributedLoads.Remove(MyCharges(iCas).DistributedLoads(MyCharges(iCas).DistributedLoads.Count - 1))
            ' After removal, the count equals the removed load's old index, so the row that is
            ' hidden is the one that belonged to it.
            CacherChargeLineiqueI(MyCharges(iCas).DistributedLoads.Count) 'masquer la force linéique 

            ' Button states are refreshed from the new count before the results are recomputed.
            MAJ_AjouterSupprimerFLineique() 'autorisation de la supression de force 
            MAJ_Reactions()
            MAJ_MVNInternes() 'recalcul des forces internes (NVM)

            img_Dessin.Invalidate()
        End If

    End Sub

    '''<summary>ajout d'une force linéique (poids propre ou poids du tablier)(rg1326)</summary>
    Private Sub AjouterChargeLineique(ByVal sender As Object, ByVal e As EventArgs) Handles cmd_QAjouter.Click

        ' The add is allowed only below nQmax. This check repeats the button state in case the
        ' handler is reached otherwise.
        If MyCharges(iCas).DistributedLoads.Count < nQmax Then
            ' The new load is created with the arguments 1000, 1000, 0 and Portee.
            MyCharges(iCas).DistributedLoads.Add(New Cls_ForceRepartie(1000, 1000, 0, Portee))
            AfficherChargeLineiqueI(MyCharges(iCas).DistributedLoads.Count - 1) 'affichage de la force linéique

            MAJ_AjouterSupprimerFLineique()

            MAJ_Reactions() 'recalcul des réactions d'appui
            MAJ_MVNInternes() ' recalcul des contraintes internes

            ' Switches to distributed mode, so the new load can be grabbed at once.
            ActivateForcePorL(False) 'bascule l'affichage vers les forces réparties

            img_Dessin.Invalidate()
        End If

    End Sub

    '''<summary>permet de masquer ou d'afficher le bouton d'ajout de supression d'une force concentrée</summary>
    Private Sub MAJ_AjouterSupprimerFPonctuelle()

        'autorisation de l'ajout de force ponctuelle
        cmd_AjouterP.Enabled = MyCharges(iCas).PonctualLoads.Count < nFmax

        'modification de l'état du bouton d'ajout ou de supression
        'FORCES PONCTUELLES
        cmd_SupprimerP.Enabled = MyCharges(iCas).PonctualLoads.Count > 0
        ' The warning image is shown whenever at least one point load exists.
        img_WarningForces.Visible = MyCharges(iCas).PonctualLoads.Count > 0

    End Sub

    '''<summary>supression d'une force ponctuelle</summary>
    Private Sub SupprimerChargePonctuelle(ByVal sender As Object, ByVal e As EventArgs) Handles cmd_SupprimerP.Click

        'SUPPRESSION
        If MyCharges(iCas).PonctualLoads.Count > 0 Then

            ' As with distributed loads, only the last point load is removed, and the row at the
            ' new count is hidden.
            MyCharges(iCas).PonctualLoads.Remove(MyCharges(iCas).PonctualLoads(MyCharges(iCas).PonctualLoads.Count - 1))
            CacherChargeConcentreesI(MyCharges(iCas).PonctualLoads.Count) 'mise à jour de l'affichage dans la zone d'edition

            MAJ_AjouterSupprimerFPonctuelle()

            ' Without this flag, the attraction zones would still include the removed load.
            lMAJSphere = True 'régénération des sphères d'attractions

            MAJ_Reactions()
            MAJ_MVNInternes() 'recalcul des forces internes (NVM)

            img_Dessin.Invalidate()

        End If

    End Sub

    '''<summary>ajout d'une force ponctuelle</summary>
    Private Sub AjouterChargePonctuelle(ByVal sender As Object, ByVal e As EventArgs) Handles cmd_AjouterP.Click


        ' Each new point load is placed just right of the last one. It copies that load's force
        ' and type and moves a tenth of the span further, but never past the end of the span.
        If MyCharges(iCas).PonctualLoads.Count < nFmax Then


            If lCourbe Then

                'cas de la gestion des poutres courbes pour le rendement (amc)
                If MyCharges(iCas).PonctualLoads.Count = 0 Then
                    ' On a curved beam, positions are angles. The first load goes at -0.4 ×
                    ' AnglePoutreCourbe, which is inside the -0.5 to +0.5 range that BorneXSection
                    ' allows.
                    MyCharges(iCas).PonctualLoads.Add(New Cls_Force(1000, AnglePoutreCourbe * -0.4))
                Else
                    ' The next angle is the previous angle plus a tenth of the total angle, capped
                    ' at half the angle, which is the right end.
                    MyCharges(iCas).PonctualLoads.Add _
                        (New Cls_Force(CSng(MyCharges(iCas).PonctualLoads(MyCharges(iCas).PonctualLoads.Count - 1).Force), _
                        CSng(Math.Min(MyCharges(iCas).PonctualLoads(MyCharges(iCas).PonctualLoads.Count - 1).xPos + AnglePoutreCourbe / 10, AnglePoutreCourbe / 2))))
                    ' Index Count - 2 is the previous last load, whose Type the new load inherits.
                    MyCharges(iCas).PonctualLoads(MyCharges(iCas).PonctualLoads.Count - 1).Type = MyCharges(iCas).PonctualLoads(MyCharges(iCas).PonctualLoads.Count - 2).Type

                End If

            Else

                If MyCharges(iCas).PonctualLoads.Count = 0 Then
                    ' On a straight beam, the first load has force 1000 and sits at a tenth of
                    ' PorteeH.
                    MyCharges(iCas).PonctualLoads.Add(New Cls_Force(1000, tabPoutres(iPoutreEnCours).PorteeH / 10))
                Else
                    ' Example: PorteeH = 6000 and the last load at 5500 give Min(5500 + 600, 6000)
                    ' = 6000, so the new load sits at the end of the span.
                    MyCharges(iCas).PonctualLoads.Add _
                        (New Cls_Force(CSng(MyCharges(iCas).PonctualLoads(MyCharges(iCas).PonctualLoads.Count - 1).Force), _
                        CSng(Math.Min(MyCharges(iCas).PonctualLoads(MyCharges(iCas).PonctualLoads.Count - 1).xPos + tabPoutres(iPoutreEnCours).PorteeH / 10, tabPoutres(iPoutreEnCours).PorteeH))))
                    MyCharges(iCas).PonctualLoads(MyCharges(iCas).PonctualLoads.Count - 1).Type = MyCharges(iCas).PonctualLoads(MyCharges(iCas).PonctualLoads.Count - 2).Type
                End If

            End If
            ' Switching the mode before the edit row is shown puts the display and the hit-test
            ' into point-load mode for the new load.
            ActivateForcePorL(True) 'on bascule l'affichage vers les forces ponctuelles
            AfficherChargeConcentreesI(MyCharges(iCas).PonctualLoads.Count - 1) 'affichage de la force ponctuelle

            MAJ_AjouterSupprimerFPonctuelle()

            lMAJSphere = True 'regénération des sphères d'attraction
            MAJ_Reactions() 'recalcul des réactions d'appui
            ' Unlike removal, adding a load regenerates the section positions, so the new load's
            ' position becomes a diagram section.
            GenereSections() 'génération des positions des forces ponctuelles
            MAJ_MVNInternes() ' recalcul des contraintes internes

            img_Dessin.Invalidate()

        End If

    End Sub

    '''<summary>Récupère la valeur de  chargement linéique de l'autre extrémité (rg1273)</summary>
    '''<param name="Indice"  >numéro d'indexation de la force</param>
    '''<param name="lGauche"  >vrai pour la composante gauche</param>
    '''<param name="ValRef"  >valeur de référence compatible avec les autres charges de la même nature</param>
    '''<param name="OthVal"  >valeur de l'autre extrémité de la force linéique, dans la même unité que valRef</param>
    '''<param name="lCompatible"  > 
    '''véritable lorsque.
    '''la composante déterminée on retrouve les informations stockées.
    '''de la composante gauche.
    '''la composante gauche on retrouve les informations de la composante droite.
    ''' </param>
    Private Sub RecupereQLineiqueOtherEnd(ByVal Indice As Integer, _
                                          ByVal lGauche As Boolean, ByVal ValRef As Double, _
                                          ByRef OthVal As Double, ByRef lCompatible As Boolean)

        ' Reads the edit box of the opposite end (lGauche selects Q1 when True) and converts it
        ' with kLineic. Both ends of one load must not have opposite signs. A zero at either end
        ' is accepted.
        Dim sValue As String

        If lGauche Then
            sValue = TraiteReal(tabTxt_Q1Value(Indice).Text)
        Else
            sValue = TraiteReal(tabTxt_Q2Value(Indice).Text)
        End If

        ' A non-numeric entry returns 0 and marks the pair incompatible, without changing any
        ' colour or model value.
        If IsNumeric(sValue) Then
            ' Example: ValRef = 5, other text "-3" and kLineic = 1 give OthVal = -3. Since -3 × 5
            ' < 0, the pair is incompatible.
            OthVal = CDbl(sValue) * kLineic
            'vérifier la compatibilité avec le précédent
            If OthVal * ValRef >= 0 Then
                lCompatible = True
                If lGauche Then
                    tabTxt_Q1Value(Indice).ForeColor = ColorOK.Couleur
                    MyCharges(iCas).DistributedLoads(Indice).ForceQ1 = OthVal
                Else
                    tabTxt_Q2Value(Indice).ForeColor = ColorOK.Couleur
                    MyCharges(iCas).DistributedLoads(Indice).ForceQ2 = OthVal
                End If
            Else
                ' When the signs differ, the other end's box is shown in error and its model value
                ' is left unchanged.
                lCompatible = False
                If lGauche Then
                    tabTxt_Q1Value(Indice).ForeColor = ColorError.Couleur
                Else
                    tabTxt_Q2Value(Indice).ForeColor = ColorError.Couleur
                End If
            End If
        Else
            OthVal = 0
            lCompatible = False
        End If

    End Sub

    '''<summary>gestionnaire de changement de valeur de force linéique (poids propre ou poids du tablier)(rg1291)</summary>
    Private Sub GestionQLineiqueChanged(ByVal sender As Object, ByVal e As EventArgs)
        'retrouve iforce de l'indexe de la force qui a changé de valeur
        'et détermine si l'on modifie Q1 ou Q2

        If (lBuild) Then Exit Sub
        ' The load index and the end are taken from the sending box's name. The text after the
        ' first underscore gives the index, and a third character of 1 means the left end
        ' (ForceQ1).
        Dim iIndF As Integer 'indice de la force selon son indexe
        Dim lGauche As Boolean 'si lgauche on fait une modif sur ForceQ1 sinon ForceQ2
        Dim sNom As String
        Dim txtSender As Windows.Forms.TextBox

        sNom = CStr(sender.name)
        ' Val reads digits from the start and stops at the first non-digit, so the index is the
        ' number right after the first underscore.
        iIndF = CInt(Val(sNom.Substring(sNom.IndexOf("_") + 1)))
        lGauche = Val(sNom.Substring(2, 1)) = 1

        'test de cohérence avec le clavier
        Dim sValue As Double
        Dim Valeur As Double
        Dim lCompatible As Boolean
        Dim OldValue As Double

        txtSender = CType(sender, Windows.Forms.TextBox)
        ' ValideSaisieTextBox returns True when the entry is rejected. The box is then shown in
        ' error and the model is not changed. On success, Valeur holds the parsed number.
        If ValideSaisieTextBox(txtSender, False, 0, False, 0, Valeur) Then
            sender = txtSender
            sender.ForeColor = ColorError.Couleur
            Exit Sub
        End If
        sender = txtSender

        ' The entry is converted from display units to model units with kLineic.
        OldValue = Valeur * kLineic 'traduction dans la bonne unité

        ' On a curved beam, both ends always carry the same intensity. The Q1 text is copied into
        ' Q2 with lBuild set, so the copy does not trigger this handler again.
        If lCourbe Then
            'ce correctif assure que l'on positionne aussi la valeur
            'de l'autre composante de la force linéique
            lCompatible = True
            Dim lOld As Boolean
            ' The previous lBuild value is restored instead of being cleared, so an outer build in
            ' progress stays protected.
            lOld = lBuild
            lBuild = True
            tabTxt_Q2Value(iIndF).Text = tabTxt_Q1Value(iIndF).Text
            lBuild = lOld
        Else
            ' On a straight beam, the opposite end is checked for sign. Not lGauche selects it,
            ' and a compatible value is also written back to the model.
            RecupereQLineiqueOtherEnd(iIndF, Not lGauche, OldValue, sValue, lCompatible)
        End If

        ' An edit that would give the two ends opposite signs is refused. The entered value then
        ' does not reach the model.
        If Not lCompatible Then
            'le signe des forces linéiques ne sont pas identiques
            'annuler le traitement, l'erreur est reportée dans recupereQLineique
            'marquer la case de la valeur en erreur

            sender.ForeColor = ColorError.Couleur
            Exit Sub
        End If

        'mise à jour de la charge linéique
        If lGauche Then
            ' On a curved beam, editing Q1 also sets Q2, which keeps the uniform load that the
            ' text copy above shows.
            MyCharges(iCas).DistributedLoads(iIndF).ForceQ1 = OldValue
            If lCourbe Then
                MyCharges(iCas).DistributedLoads(iIndF).ForceQ2 = OldValue
            End If
        Else
            MyCharges(iCas).DistributedLoads(iIndF).ForceQ2 = OldValue
        End If

        sender.ForeColor = ColorOK.Couleur

        'mise à jour des informations de réactions d'appui
        MAJ_Reactions()
        ' Section positions are not regenerated here, because a change of intensity does not move
        ' any load.
        MAJ_MVNInternes()

        img_Dessin.Invalidate() 'rafraichissement du dessin
    End Sub

    '''<summary>gestionnaire de changement de position intrinsèque d'une force linéique (poids propre ou poids du tablier)(rg1292)</summary>
    Private Sub GestionXLineiqueChanged(ByVal sender As Object, ByVal e As EventArgs)

        Dim iIndF As Integer 'indice de la force selon son indexe
        Dim lGauche As Boolean 'si lgauche on fait une modif sur xPos1 sinon xPos2
        Dim sNom As String
        Dim txtSender As Windows.Forms.TextBox

        ' The index and end are decoded from the sender's name in the same way as in
        ' GestionQLineiqueChanged. Here the left end maps to xPos1.
        If lBuild Then Exit Sub
        sNom = CStr(sender.name)
        iIndF = CInt(Val(sNom.Substring(sNom.IndexOf("_") + 1)))
        lGauche = Val(sNom.Substring(2, 1)) = 1

        'test de cohérence avec le clavier
        Dim Valeur As Double
        txtSender = CType(sender, Windows.Forms.TextBox)
        ' The entry must lie between 0 and Portee expressed in the display length unit, so the
        ' position cannot leave the span.
        If ValideSaisieTextBox(txtSender, True, 0, True, Portee / kUnitLongueur(CInt(indUnitLongueur)), Valeur) Then
            'le traitement de la validité est effectué par la procédure ValideSaisieTextBox
            sender = txtSender
            sender.ForeColor = ColorError.Couleur
            Exit Sub
        Else
            sender = txtSender
            sender.ForeColor = ColorOK.Couleur
            If lGauche Then
                ' The value is converted back to model units. Example: Portee = 6000 and
                ' kUnitLongueur = 1000 give a limit of 6, and an entry of 2.5 is stored as 2500.
                MyCharges(iCas).DistributedLoads(iIndF).xPos1 = Valeur * kUnitLongueur(CInt(indUnitLongueur))
            Else
                MyCharges(iCas).DistributedLoads(iIndF).xPos2 = Valeur * kUnitLongueur(CInt(indUnitLongueur))
            End If
            MAJ_Reactions()
            GenereSections()
            MAJ_MVNInternes()
            lMAJSphere = True
            img_Dessin.Invalidate() 'rafraichissement du dessin
        End If


    End Sub

End Class
