Partial Public Class Frm_LorlaZo
    Inherits System.Windows.Forms.Form

    'Espacement avec fond de page pour dessin poutre;

    'Chaînes relatives aux menus contextuels dans les onglets;

    ''' <summary>
    ''' Runs the input dialogs as a chain: each step shows one modal dialog, then calls itself again
    ''' with whatever iComWnd holds once the dialog closes, until iComWnd is Enu_Fenetre.Nulle;
    ''' Annuler and TypePoutre end the chain at once.
    ''' </summary>
    Public Sub GestionWizard()

        'Barres d'outils
        UncheckAllButtons()

        ' Queues a repaint of the beam so values entered in the previous step show up behind the
        ' next dialog.
        Call img_Main.Invalidate()  'Test

        ' iComWnd picks the dialog; its toolbar button stays checked while that dialog is open, so
        ' the toolbar shows the current step.
        Select Case iComWnd
            Case Enu_Fenetre.Annuler 'Sans suite
                Exit Select
            ' The type step is handed to GestionAppelFenetreType; only the tab context menu is
            ' refreshed here, since the beam name may have changed.
            Case Enu_Fenetre.TypePoutre
                GestionAppelFenetreType(True)
                MAJ_MenuContextuelOnglets()
            Case Enu_Fenetre.Identification
                Me.ToolStrip_References.Checked = True

                ' Disposing the default form instance after ShowDialog makes the next access to it
                ' build a new form, so every step opens freshly loaded.
                Frm_Identification.ShowDialog()
                Frm_Identification.Dispose()

                Me.ToolStrip_References.Checked = False
                If iComWnd <> Enu_Fenetre.Nulle Then
                    MAJ_MenuContextuelOnglets()
                    ' Renames the tab to the new BeamID, without the unsaved marker that
                    ' MAJ_OngletEnCours appends.
                    Me.TabControl1.SelectedTab.Text = tabPoutres(iPoutreEnCours).BeamID
                    GestionWizard()
                End If
            Case Enu_Fenetre.Implantation
                Me.ToolStrip_Implantation.Checked = True

                Frm_Implantation.ShowDialog()
                Frm_Implantation.Dispose()

                Me.ToolStrip_Implantation.Checked = False
                If iComWnd <> Enu_Fenetre.Nulle Then GestionWizard()
            Case Enu_Fenetre.Section
                Me.ToolStrip_Section.Checked = True
                ' The database option picks which section dialog opens; both lead to the same next
                ' step.
                If OptionsDataBase.lNewBase Then
                    Call Frm_SectionsNewBase.ShowDialog()
                    Call Frm_SectionsNewBase.Dispose()
                Else
                    Call Frm_SectionsNew.ShowDialog()
                    Call Frm_SectionsNew.Dispose()
                End If
                Me.ToolStrip_Section.Checked = False
                If iComWnd <> Enu_Fenetre.Nulle Then GestionWizard()
            ' The cutting dialog depends on the beam: SmartBeam and IsolatedWebOpening cuttings
            ' have their own dialogs; otherwise beam types 2 and 3 open the variable-height dialog
            ' and every other type the constant-height one.
            Case Enu_Fenetre.Decoupe
                'Choisir en fonction du type de poutre
                If tabPoutres(iPoutreEnCours).Decoupe = Cls_Beam.Enu_TypeDecoupe.SmartBeam Then
                    Me.ToolStrip_Geometrie.Checked = True
                    Frm_DecoupeSmartBeam.ShowDialog()
                    Frm_DecoupeSmartBeam.Dispose()
                    Me.ToolStrip_Geometrie.Checked = False

                ElseIf tabPoutres(iPoutreEnCours).Decoupe = Cls_Beam.Enu_TypeDecoupe.IsolatedWebOpening Then
                    Me.ToolStrip_DecoupeLWO.Checked = True

                    Call Frm_DecoupeLWO.ShowDialog()
                    Call Frm_DecoupeLWO.Dispose()
                    Me.ToolStrip_DecoupeLWO.Checked = False

                Else
                    Me.btn_Decoupe.Checked = True
                    Select Case tabPoutres(iPoutreEnCours).Type
                        Case 2, 3
                            Frm_DecoupeHVariable.ShowDialog()
                            Frm_DecoupeHVariable.Dispose()
                        Case Else
                            Frm_DecoupeHConstante.ShowDialog()
                            Frm_DecoupeHConstante.Dispose()
                    End Select
                    Me.btn_Decoupe.Checked = False
                End If
                If iComWnd <> Enu_Fenetre.Nulle Then GestionWizard()
            Case Enu_Fenetre.Dalle
                Me.ToolStrip_Dalle.Checked = True

                Frm_Dalle.ShowDialog()
                Frm_Dalle.Dispose()

                Me.ToolStrip_Dalle.Checked = False
                If iComWnd <> Enu_Fenetre.Nulle Then GestionWizard()
            Case Enu_Fenetre.Cellules
                Me.ToolStrip_Ouvertures.Checked = True

                Frm_EtatCellules.ShowDialog()
                Frm_EtatCellules.Dispose()

                Me.ToolStrip_Ouvertures.Checked = False
                If iComWnd <> Enu_Fenetre.Nulle Then GestionWizard()
            Case Enu_Fenetre.OuverturesOblongues
                Me.ToolStrip_OOblongue.Checked = True

                Frm_OuverturesOblongues.ShowDialog()
                Frm_OuverturesOblongues.Dispose()

                Me.ToolStrip_OOblongue.Checked = False
                If iComWnd <> Enu_Fenetre.Nulle Then GestionWizard()
            Case Enu_Fenetre.MaintienLateral
                Me.ToolStrip_Maintiens.Checked = True

                Frm_MaintienLateral.ShowDialog()
                Frm_MaintienLateral.Dispose()

                Me.ToolStrip_Maintiens.Checked = False
                If iComWnd <> Enu_Fenetre.Nulle Then GestionWizard()
            Case Enu_Fenetre.Chargement
                Me.ToolStrip_Chargement.Checked = True

                Frm_Charges.ShowDialog()
                Frm_Charges.Dispose()

                Me.ToolStrip_Chargement.Checked = False
                If iComWnd <> Enu_Fenetre.Nulle Then GestionWizard()
            Case Enu_Fenetre.CoefficientsPartiels
                Me.btn_GammaFacteurs.Checked = True

                Frm_GammaFactors.ShowDialog()
                Frm_GammaFactors.Dispose()
                Me.btn_GammaFacteurs.Checked = False
                If iComWnd <> Enu_Fenetre.Nulle Then GestionWizard()
            Case Enu_Fenetre.Combinaisons
                Me.ToolStrip_Combinaisons.Checked = True
                Frm_Combinaisons.ShowDialog()
                Frm_Combinaisons.Dispose()
                Me.ToolStrip_Combinaisons.Checked = False
                If iComWnd <> Enu_Fenetre.Nulle Then GestionWizard()
            ' The vibration step follows only where the toolbar offers it for this beam
            ' (MAJ_BarreOutils); otherwise the chain ends after the combinations.
            Case Enu_Fenetre.VibrationsHivoss
                If Me.ToolStrip_Hivoss.Available Then
                    Me.ToolStrip_Hivoss.Checked = True
                    Frm_ParametresHiVoss.ShowDialog()
                    Frm_ParametresHiVoss.Dispose()
                    Me.ToolStrip_Hivoss.Checked = False
                    If iComWnd <> Enu_Fenetre.Nulle Then GestionWizard()
                End If
            ' An iComWnd value with no case here is reported through GestionErreursACB, and the
            ' chain stops.
            Case Else
                GestionErreursACB(Name, "GestionWizard", "Indice " & iComWnd.ToString & " inconnu")
        End Select

    End Sub

    ''' <summary>
    ''' First asks about every unsaved beam, in tab order; a single Cancel stops the loop and
    ''' cancels the closing. Only then are the chosen beams saved and the tabs removed.
    ''' </summary>
    Private Sub Frm_LorlaZo_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim l As Integer
        Dim lCancel As Boolean = False
        Dim strMsg As String
        Dim DR As DialogResult
        ' One flag per beam, indexed like tabPoutres; with no beams the array is empty and both
        ' loops do nothing.
        Dim lShouldISaveThisBeam(tabPoutres.Count - 1) As Boolean

        'On boucle sur les tabpoutres pour détecter écritures;
        l = 0
        ' The loop stops at the first Cancel, so no later beam is asked about.
        Do While l < tabPoutres.Count And Not lCancel
            If tabPoutres(l).DonneesSauvees = False Then
                strMsg = RemplaceDollar(strSaveModif, tabPoutres(l).BeamID)

                ' Yes marks the beam for saving, No leaves it unsaved. Beams already saved are
                ' never asked about.
                DR = DemandeConfirmationYesNoCancel(strMsg)
                Select Case DR
                    Case DialogResult.Cancel
                        'Pas de fermeture, pas d'enregistrement;
                        lCancel = True
                    Case DialogResult.No
                        'On ferme, et on n'enregistre pas;
                        lShouldISaveThisBeam(l) = False
                    Case DialogResult.Yes
                        'Faut enregistrer le dossier;
                        lShouldISaveThisBeam(l) = True
                End Select
            Else
                lShouldISaveThisBeam(l) = False
            End If
            l += 1
        Loop

        If lCancel Then
            'Demande d'annulation de fermeture;
            e.Cancel = True
        Else
            'boucle inversée;
            For l = tabPoutres.Count - 1 To 0 Step -1
                'Si demande d'enregistrement;
                If lShouldISaveThisBeam(l) Then
                    ' SaveEnCours is given the beam index directly, so saving does not depend on
                    ' which tab is shown.
                    Call SaveEnCours(l)
                End If
                'Fermer la poutre;
                If l > 0 Then
                    ' Tabs are removed from the last one down so lower indices stay valid; tab 0
                    ' is never removed, just as MAJ_MenuContextuelOnglets never lets the last beam
                    ' be closed.
                    TabControl1.TabPages.RemoveAt(l)
                    TabControl1.SelectedIndex = l - 1
                End If
            Next

            ' Runs only when closing was not cancelled, so working files are kept while the form
            ' stays open.
            QuitterLorlaZo()
        End If

    End Sub

    ''' <summary>
    ''' Removes the working files, but only when no other process with this program's name is
    ''' running, so another running instance keeps its files.
    ''' </summary>
    Private Sub QuitterLorlaZo()

        ' GetProcessesByName includes the current process, so a count of 1 means this is the only
        ' instance.
        If System.Diagnostics.Process.GetProcessesByName(Process.GetCurrentProcess().ProcessName).Length = 1 Then
            'Gestion multi-tâches
            'Supprimer Fichiers

            Call SupprimeBIM(FileACB.Bim)

            Call SupprimeLNG()
        End If

    End Sub
    ''' <summary>
    ''' Toggles the selected opening between CELLULEFERMEE and CELLULEOUVERTE; any other filling
    ''' value also becomes CELLULEFERMEE. The beam is then marked modified, and a repaint shows
    ''' the change.
    ''' </summary>
    Private Sub MenuStripFilledCell_Click(sender As Object, e As EventArgs) Handles MenuStripFilledCell.Click
        If tabPoutres(iPoutreEnCours).Ouvertures(iIndComp).Remplissage = Cls_Ouverture.Enu_Remplissage.CELLULEFERMEE Then
            tabPoutres(iPoutreEnCours).Ouvertures(iIndComp).Remplissage = Cls_Ouverture.Enu_Remplissage.CELLULEOUVERTE
        Else
            tabPoutres(iPoutreEnCours).Ouvertures(iIndComp).Remplissage = Cls_Ouverture.Enu_Remplissage.CELLULEFERMEE
        End If
        tabPoutres(iPoutreEnCours).EstModifiee()
        MAJ_OngletEnCours()

        img_Main.Invalidate()
    End Sub

    ''' <summary>
    ''' Keeps the cursor position and what lies under it in the last drawing (MyParAff): iCompBeam
    ''' COMPOUVERTURE and iIndComp the index of the opening, or 0 and -1 over no opening.
    ''' </summary>
    Private Sub img_Main_MouseMove(sender As Object, e As MouseEventArgs) Handles img_Main.MouseMove
        xSouris = e.X : ySouris = e.Y
        iIndComp = IndiceOuvertureSouris(tabPoutres(iPoutreEnCours), MyParAff, xSouris, ySouris)
        If iIndComp < 0 Then iCompBeam = 0 Else iCompBeam = BeamConst.COMPOUVERTURE
    End Sub

    ''' <summary>
    ''' A right click on an opening shows its menu, ticked when the opening is filled.
    ''' </summary>
    Private Sub img_Main_MouseDown(sender As Object, e As MouseEventArgs) Handles img_Main.MouseDown
        img_Main_MouseMove(sender, e)
        If e.Button = MouseButtons.Right And iCompBeam = BeamConst.COMPOUVERTURE Then
            MenuStripFilledCell.Checked = (tabPoutres(iPoutreEnCours).Ouvertures(iIndComp).Remplissage = Cls_Ouverture.Enu_Remplissage.CELLULEFERMEE)
            ContextMenuOuvertures.Show(img_Main, e.Location)
        End If
    End Sub

    ''' <summary>
    ''' Index of the opening drawn under the pixel (xPix, yPix) of a drawing made with ParAff, or -1.
    ''' Openings lie where Cls_Ouverture.DrawFilled draws them: at (xPos, yPos), or on a curved beam
    ''' at the angle xPos on the radius yPos; an oblong one runs from xPos to xPos + Entraxe.
    ''' </summary>
    Public Shared Function IndiceOuvertureSouris(ByVal MyBeam As Cls_Beam, ByVal ParAff As strAffichage, ByVal xPix As Double, ByVal yPix As Double) As Integer
        Dim x As Double = xUnivers(ParAff, xPix), y As Double = yUnivers(ParAff, yPix)
        Dim dx, dy As Double
        For i As Integer = 0 To MyBeam.Ouvertures.Count - 1
            With MyBeam.Ouvertures(i)
                If MyBeam.Type = Cls_Beam.Enu_TypeBeam.PoutreCourbe Then
                    dx = x - .yPos * Math.Sin(.xPos) : dy = y - .yPos * Math.Cos(.xPos)
                Else
                    dx = x - .xPos : dy = y - .yPos
                End If
                If .Shape = Cls_Ouverture.Enu_Shape.OUVERTURERECTANGULAIRE Then
                    If Math.Abs(dx) <= .Largeur / 2 And Math.Abs(dy) <= .Hauteur / 2 Then Return i
                Else
                    If .Shape = Cls_Ouverture.Enu_Shape.OUVERTUREOBLONGUE Then dx -= Math.Max(0, Math.Min(dx, .Entraxe))
                    If dx * dx + dy * dy <= .Diametre * .Diametre / 4 Then Return i
                End If
            End With
        Next
        Return -1
    End Function

    ''' <summary>
    ''' Shows the 1-based number of the opening, for example iIndComp 4 shows opening 5.
    ''' </summary>
    Private Sub img_Main_DoubleClick(sender As Object, e As EventArgs) Handles img_Main.DoubleClick
        If iCompBeam = 3 Then
            'Test;
            MessageBox.Show("traitement ouverture n°" & (iIndComp + 1).ToString)
        End If
    End Sub

    ''' <summary>
    ''' The drawing scale is taken from img_Main's client size at paint time, so any size change
    ''' needs a repaint.
    ''' </summary>
    Private Sub SplitContainer1_SplitterMoved(sender As Object, e As EventArgs) Handles img_Main.SizeChanged
        Call img_Main.Invalidate()
    End Sub

    Private Sub Frm_LorlaZo_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        Call img_Main.Invalidate()
    End Sub
    ''' <summary>
    ''' The tab caption is the BeamID with "*" added while the beam has unsaved data, for example
    ''' "B1*".
    ''' </summary>
    Private Sub MAJ_OngletEnCours()
        Dim strTabLib As String
        strTabLib = tabPoutres(iPoutreEnCours).BeamID
        If tabPoutres(iPoutreEnCours).DonneesSauvees = False Then strTabLib &= "*"
        Me.TabControl1.SelectedTab.Text = strTabLib
    End Sub

    ''' <summary>
    ''' Tab order and tabPoutres order are the same, so the selected tab index becomes the current
    ''' beam index, and everything shown is refreshed for that beam.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabControl1.SelectedIndexChanged

        If Not lBuild Then
            iPoutreEnCours = TabControl1.SelectedIndex

            Call MAJ_BarreOutils()
            Call img_Main.Invalidate()

            Call MAJ_MenuContextuelOnglets()

            Call MAJ_TitreFenetre(tabPoutres(iPoutreEnCours).FileName)
        End If
    End Sub
    ''' <summary>
    ''' Context menu items carry the current BeamID, for example "Close B2". The LWO duplicate needs
    ''' both the LWO option and a SmartBeam cutting.
    ''' </summary>
    Private Sub MAJ_MenuContextuelOnglets()

        Me.CtxMnu_Fermer.Text = strFermer & " " & tabPoutres(iPoutreEnCours).BeamID
        Me.CtxMnu_Dupliquer.Text = strDupliquer & " " & tabPoutres(iPoutreEnCours).BeamID
        Me.CtxMnu_Save.Text = strSauver & " " & tabPoutres(iPoutreEnCours).BeamID

        ' The LWO label comes from a template passed through RemplaceDollar, while the other
        ' labels simply append the BeamID after a space.
        Me.CtxMnu_DupliquerLWO.Text = RemplaceDollar(strDupliquerLWO, tabPoutres(iPoutreEnCours).BeamID)
        'Gestion affichage;
        Me.CtxMnu_DupliquerLWO.Visible = (InfoACB.lLWOavailable And tabPoutres(iPoutreEnCours).Decoupe = Cls_Beam.Enu_TypeDecoupe.SmartBeam)

        'Bouton de fermeture;
        'Particularité: on ne peut pas fermer la dernière poutre;
        If tabPoutres.Count = 1 Then
            Me.Btn_Close.Visible = False
        Else
            ' The close button's tooltip repeats the close menu text, so both name the same beam.
            Me.ToolTip_BtnClose.SetToolTip(Me.Btn_Close, Me.CtxMnu_Fermer.Text)
            Me.Btn_Close.Visible = True
        End If
    End Sub
    ''' <summary>
    ''' With no file name the title is the bare program title; otherwise it is the file name without
    ''' drive or folders, a " | " separator, and then the title.
    ''' </summary>
    Private Sub MAJ_TitreFenetre(ByVal FileName As String)
        If FileName = "" Then
            'Titre = ACB(+)
            Me.Text = strTitreFrm
        Else
            'Titre = nom fichier seul, sans lecteur ni chemin + ACB(+)
            Me.Text = NomFichierSeul(FileName) & " | " & strTitreFrm
        End If
    End Sub
    ''' <summary>
    ''' Redraws the current beam at the current client size on every paint.
    ''' </summary>
    Private Sub img_Main_Paint(sender As Object, e As PaintEventArgs) Handles img_Main.Paint
        Dim iType As Integer

        ' Stamps the label with the time of each repaint.
        Me.etq_Test.Text = Date.Now.ToString

        iType = 2

        Select Case iType
            Case 0
                ParAff = tabPoutres(iPoutreEnCours).GetParametresAffichage(img_Main.ClientRectangle.Height, img_Main.ClientRectangle.Width)
                tabPoutres(iPoutreEnCours).FilledDrawBasic(e.Graphics, img_Main.ClientRectangle.Height, img_Main.ClientRectangle.Width, ParAff _
                                                               , False, True, True, lDessOuvPleineExt, lDrawConnexion, lDrawRaidissage, True, 0.0F)

            ' Case 2 delegates to DrawPoutreMain, which adds dimension margins before scaling.
            Case 2
                'Gestion mise à l'échelle de la poutre, mise à l'échelle de l'envelope (traits et cotations);
                DrawPoutreMain(e.Graphics, img_Main.ClientRectangle.Width, img_Main.ClientRectangle.Height)
        End Select

    End Sub

    ''' <summary>
    ''' Takes the beam envelope in beam units, adds margins for the dimensions if they are shown,
    ''' lets GetParametresAffichage fit that box into sWI by sHI pixels at the beam's zoom, and then
    ''' draws the beam and its dimensions with those same parameters.
    ''' </summary>
    Public Sub DrawPoutreMain(ByVal MyGr As Graphics, ByVal sWI As Single, ByVal sHI As Single)
        nTest += 1

        Dim dY As Single
        Dim sTaillePolice As Single = 7
        Dim sHauteurTexte As Single
        Dim MyFont As New Font("Arial", sTaillePolice)
        Dim sLargeurTexte, xMax, xMin, y0, yMax, yMin, kZoom As Single

        ' "555.5" stands for a typical dimension label; its pixel size sets the margins that keep
        ' labels inside the picture.
        sLargeurTexte = MyGr.MeasureString("555.5", MyFont).Width
        sHauteurTexte = MyGr.MeasureString("555.5", MyFont).Height

        'Enveloppe de la poutre;
        tabPoutres(iPoutreEnCours).ValeursEnveloppes(xMin, xMax, yMin, yMax, False)
        ' The basic dimension offset is a tenth of the beam's envelope height.
        dY = (yMax - yMin) / 10
        ' Keeps the bottom of the beam before margins; the curved-beam span dimension is drawn 3
        ' dY below it, matching the 3 dY bottom margin added below.
        y0 = yMin

        If lCotations Then
            'Place réservée aux cotations;
            kZoom = CSng((1 / ConstantesDessin3D.RAPPORTCADRE * 1.1F) ^ iZoomP(iPoutreEnCours))
            ' Converts the label width from pixels to beam units: a 30 px label in a 600 px wide
            ' picture, over an envelope 6000 wide at kZoom 1, is worth 300 units.
            sLargeurTexte = sLargeurTexte / sWI * (xMax - xMin) / kZoom
            ' The offset must be at least one label height, also converted to beam units, so
            ' stacked dimension lines do not overlap their text.
            dY = Math.Max(dY, sHauteurTexte / sHI * (yMax - yMin) / kZoom)
            ' Each side gets one offset plus one label width, for the vertical dimensions at the
            ' ends.
            xMin -= dY + sLargeurTexte
            xMax += dY + sLargeurTexte
            ' The bottom gets three offsets, for the span dimension below the beam.
            yMin -= 3 * dY
            ' Type 2 beams get a second horizontal margin on each side.
            Select Case tabPoutres(iPoutreEnCours).Type
                Case 2
                    xMin -= dY + sLargeurTexte
                    xMax += dY + sLargeurTexte
            End Select
        End If

        ' Width and height include the margins, so the scaling fits beam and dimensions together.
        VarAff.LargeurO = xMax - xMin
        VarAff.HauteurO = yMax - yMin
        ' Centering and zoom go into the same parameters, so beam and dimensions are shifted
        ' alike.
        MyParAff = GetParametresAffichage(xMin, yMin, VarAff.LargeurO, VarAff.HauteurO, sWI, sHI, iZoomP(iPoutreEnCours), kCentrageX, kCentrageY)

        ' Flags choose what is drawn: opening numbers, supports, filled openings, connections and
        ' stiffeners.
        tabPoutres(iPoutreEnCours).FilledDrawBasic(MyGr, sHI, sWI, MyParAff, False, lNumerotationOuvertures, lSupports, lDessOuvPleineExt, lDrawConnexion, lDrawRaidissage, True, 0.0F)

        ' Type 4 beams are curved and get dimensions along arcs and radii; all others go to
        ' DrawCotations. Both receive the offset and label width in beam units.
        If lCotations Then
            If tabPoutres(iPoutreEnCours).Type = 4 Then
                DrawCotationsPoutreCourbe(MyGr, tabPoutres(iPoutreEnCours), MyParAff, MyFont, dY, sLargeurTexte, y0)
            Else
                DrawCotations(MyGr, tabPoutres(iPoutreEnCours), MyParAff, MyFont, dY, sLargeurTexte, y0)
            End If
        End If

        If lMAJ Then
            MAJ_ScrollBars()
            lMAJ = False
        End If

        ' The font is created on every draw and freed here.
        MyFont.Dispose()
    End Sub

    ''' <summary>
    ''' Draws the dimensions of a curved beam. Points are placed on circles around the origin, x =
    ''' R·sin(angle) and y = R·cos(angle), with opening xPos values used as angles and the beam
    ''' symmetric about x = 0.
    ''' </summary>
    Private Sub DrawCotationsPoutreCourbe(ByVal MyGr As Graphics, ByVal MyBeam As Cls_Beam, ByVal MyParAff As strAffichage, ByVal MyFont As Font, ByVal dRef As Single, ByVal sTexteRef As Single, ByVal y0Ref As Single)
        Dim dAngle, dAngleTotal As Double
        Dim strCote As String
        Dim dDecal As Double
        Dim MyPen As New Pen(Color.Black, 0.75F)
        Dim MyBrush As New SolidBrush(Color.Black)

        dAngleTotal = MyBeam.AnglePoutreCourbe
        Dim dRayon As Double = MyBeam.RayCourbe
        Dim xPt, xFin, xDeb, dDemiCorde As Double
        ' Span line height: three offsets below the bottom of the envelope, inside the margin made
        ' by DrawPoutreMain.
        Dim yPt As Double = y0Ref - 3 * dRef

        'Portée horizontale;
        dDemiCorde = dRayon * Math.Sin(dAngleTotal / 2)
        ' The span is the chord between the ends at radius RayCourbe: R 20000 and a total angle of
        ' 0.6 give 2·20000·sin(0.3), about 11820. The label shows PorteeH.
        AddFleche(MyGr, MyPen, -dDemiCorde, yPt, dDemiCorde, yPt, MyParAff, True, True)
        AddLigne(MyGr, MyPen, -dDemiCorde, y0Ref - dRef / 2, -dDemiCorde, yPt - dRef / 2, MyParAff)
        AddLigne(MyGr, MyPen, dDemiCorde, y0Ref - dRef / 2, dDemiCorde, yPt - dRef / 2, MyParAff)
        ' Dimensions are formatted with GetStringInUnit in the current dimension unit.
        strCote = GetStringInUnit(MyBeam.PorteeH, Enu_TypeVariable.Dimension, 4, 2, False)
        AddTexte(MyGr, MyBrush, strCote, MyFont, 0, yPt, MyParAff, HorizontalAlignment.Center, VerticalAlignement.Bottom)

        'Rayon de courbure;
        Dim yFin, yDeb As Double
        Dim iInd As Integer
        ' With several openings, the radius arrow sits between two openings about three quarters
        ' along the beam so it avoids them; with one opening it sits at a quarter of the total
        ' angle.
        If MyBeam.Ouvertures.Count > 1 Then
            ' CInt rounds: 8 openings give index 5, so the arrow is midway between the angles of
            ' openings 5 and 6; 2 openings give 0.5, which rounds to 0.
            iInd = CInt(MyBeam.Ouvertures.Count * 3 / 4 - 1)
            dAngle = MyBeam.Ouvertures(iInd).xPos + (MyBeam.Ouvertures(iInd + 1).xPos - MyBeam.Ouvertures(iInd).xPos) / 2
        Else
            dAngle = dAngleTotal / 4
        End If
        ' The arrow starts on radius R and runs inward to below the bottom flange (R minus
        ' HMembInfOri minus three offsets), where the radius value is written.
        xDeb = dRayon * Math.Sin(dAngle)
        yDeb = dRayon * Math.Cos(dAngle)
        xFin = (dRayon - MyBeam.HMembInfOri - 3 * dRef) * Math.Sin(dAngle)
        yFin = (dRayon - MyBeam.HMembInfOri - 3 * dRef) * Math.Cos(dAngle)
        AddFleche(MyGr, MyPen, xDeb, yDeb, xFin, yFin, MyParAff, True, False)
        strCote = GetStringInUnit(MyBeam.RayCourbe, Enu_TypeVariable.Dimension, 4, 2, False)
        AddTexte(MyGr, MyBrush, strCote, MyFont, xFin, yFin, MyParAff, HorizontalAlignment.Center, VerticalAlignement.Top)

        'Diamètre de la première ouverture non remplie;
        Dim dDecTexte As Double
        Dim iOuv As Integer
        Dim lTrouve As Boolean
        Dim dCos45, dDemiDiam As Double
        ' The diameter is written on the first opening not marked CELLULEFERMEE; if all are
        ' closed, the loop stops on the last opening and that one is used.
        If MyBeam.Ouvertures.Count > 1 Then
            iOuv = 0
            lTrouve = Not (MyBeam.Ouvertures(iOuv).Remplissage = Cls_Ouverture.Enu_Remplissage.CELLULEFERMEE)
            Do While iOuv < MyBeam.Ouvertures.Count - 1 And Not lTrouve
                iOuv += 1
                lTrouve = Not (MyBeam.Ouvertures(iOuv).Remplissage = Cls_Ouverture.Enu_Remplissage.CELLULEFERMEE)
            Loop
            ' Both diameter arrows run along a 45° diagonal, so each offset uses cos 45°.
            dCos45 = Math.Sqrt(2) / 2
            ' The text gap is half the height of "X", projected on the diagonal and divided by
            ' MyParAff.CRed.
            dDecTexte = MyGr.MeasureString("X", MyFont).Height * dCos45 / (2.0 * MyParAff.CRed)
            dDemiDiam = MyBeam.Ouvertures(iOuv).Diametre / 2 * dCos45
            xPt = dRayon * Math.Sin(MyBeam.Ouvertures(iOuv).xPos)
            yPt = dRayon * Math.Cos(MyBeam.Ouvertures(iOuv).xPos)
            strCote = GetStringInUnit(MyBeam.Ouvertures(iOuv).Diametre, Enu_TypeVariable.Dimension, 4, 3, False)
            ' Two arrows run from opposite edges of the circle toward its center and stop short of
            ' the label, which is centered on the opening.
            AddFleche(MyGr, MyPen, xPt - dDemiDiam, yPt - dDemiDiam, xPt - dDecTexte, yPt - dDecTexte, MyParAff, True, False)
            AddFleche(MyGr, MyPen, xPt + dDemiDiam, yPt + dDemiDiam, xPt + dDecTexte, yPt + dDecTexte, MyParAff, True, False)
            AddTexte(MyGr, MyBrush, strCote, MyFont, xPt, yPt, MyParAff, HorizontalAlignment.Center, VerticalAlignement.Middle)
        End If

        'Hauteur de la poutre;
        dDecal = dRef
        ' Height arrows point outward from the bottom fibre (R minus HMembInfOri) and the top
        ' fibre (R plus HMembSupOri) at midspan, x = 0; the label HauteurOri sits below the lower
        ' arrow.
        AddFleche(MyGr, MyPen, 0, dRayon - MyBeam.HMembInfOri, 0, dRayon - MyBeam.HMembInfOri - dRef, MyParAff, True, False)
        AddFleche(MyGr, MyPen, 0, dRayon + MyBeam.HMembSupOri, 0, dRayon + MyBeam.HMembSupOri + dRef, MyParAff, True, False)
        strCote = GetStringInUnit(MyBeam.HauteurOri, Enu_TypeVariable.Dimension, 4, 3, False)
        AddTexte(MyGr, MyBrush, strCote, MyFont, 0, dRayon - MyBeam.HMembInfOri - dRef, MyParAff, HorizontalAlignment.Center, VerticalAlignement.Top)

        'Montant entre ouvertures et distances aux extrémités;
        Dim dAngleOuv, dCosDemi, dSinDemi, dxEsp, dyEsp, dMontant As Double
        Dim tabX(), tabY() As Double
        Dim iPt As Integer
        If MyBeam.Ouvertures.Count > 1 Then
            ReDim tabX(8)
            ReDim tabY(8)
            ' Web post width = spacing minus diameter, for example 600 − 450 = 150.
            dMontant = MyBeam.Espacement - MyBeam.Diametre
            ' The post dimension is drawn at the angle midway between the first two openings.
            dAngle = (MyBeam.Ouvertures(0).xPos + MyBeam.Ouvertures(1).xPos) / 2
            ' (cos a, −sin a) is the tangent to the circle at angle a, so these are half the post
            ' width along the beam.
            dxEsp = dMontant / 2 * Math.Cos(dAngle)
            dyEsp = dMontant / 2 * Math.Sin(dAngle)
            ' Points 0 and 2 mark the post edges on radius R; points 1 and 3 mark the same edges
            ' at 1.5 HMembSupOri above R, giving the extension lines.
            xPt = dRayon * Math.Sin(dAngle)
            yPt = dRayon * Math.Cos(dAngle)
            tabX(0) = xPt - dxEsp
            tabX(2) = xPt + dxEsp
            tabY(0) = yPt + dyEsp
            tabY(2) = yPt - dyEsp
            xPt = (dRayon + MyBeam.HMembSupOri * 1.5) * Math.Sin(dAngle)
            yPt = (dRayon + MyBeam.HMembSupOri * 1.5) * Math.Cos(dAngle)
            tabX(1) = xPt - dxEsp
            tabX(3) = xPt + dxEsp
            tabY(1) = yPt + dyEsp
            tabY(3) = yPt - dyEsp
            ' Points 4 and 5 are the post edges at 1.4 HMembSupOri, where the dimension line meets
            ' the extension lines.
            xPt = (dRayon + MyBeam.HMembSupOri * 1.4) * Math.Sin(dAngle)
            yPt = (dRayon + MyBeam.HMembSupOri * 1.4) * Math.Cos(dAngle)
            tabX(4) = xPt - dxEsp
            tabX(5) = xPt + dxEsp
            tabY(4) = yPt + dyEsp
            tabY(5) = yPt - dyEsp
            ' Points 6 and 7 lie three half-widths out, so the arrows run from outside toward the
            ' narrow post.
            tabX(6) = xPt - 3 * dxEsp
            tabX(7) = xPt + 3 * dxEsp
            tabY(6) = yPt + 3 * dyEsp
            tabY(7) = yPt - 3 * dyEsp
            ' Point 8 rises by half HMembSupOri from point 7 as a leader to the label.
            tabX(8) = tabX(7)
            tabY(8) = tabY(7) + MyBeam.HMembSupOri / 2
            ' Draws segments 0–1, 2–3 and 4–5: both extension lines, then the dimension line
            ' between them.
            For iPt = 0 To 4 Step 2
                AddLigne(MyGr, MyPen, tabX(iPt), tabY(iPt), tabX(iPt + 1), tabY(iPt + 1), MyParAff)
            Next
            AddFleche(MyGr, MyPen, tabX(4), tabY(4), tabX(6), tabY(6), MyParAff, True, False)
            AddFleche(MyGr, MyPen, tabX(5), tabY(5), tabX(7), tabY(7), MyParAff, True, False)
            AddLigne(MyGr, MyPen, tabX(7), tabY(7), tabX(8), tabY(8), MyParAff)
            strCote = GetStringInUnit(dMontant, Enu_TypeVariable.Dimension, 4, 3, False)
            AddTexte(MyGr, MyBrush, strCote, MyFont, tabX(8), tabY(8), MyParAff, HorizontalAlignment.Center, VerticalAlignement.Bottom)

            'Extrémité gauche;
            dCosDemi = Math.Cos(dAngleTotal / 2)
            ' At the left end, angle −total/2, the tangent is (cos, sin) of the half angle, which
            ' sets the arrow directions there.
            dSinDemi = Math.Sin(dAngleTotal / 2)
            ' Angle taken up by an opening on radius R: D 450 and R 20000 give 2·asin(0.01125),
            ' about 0.0225.
            dAngleOuv = 2 * Math.Asin(MyBeam.Diametre / 2 / MyBeam.RayCourbe)
            ' Point 0 is the left end on the bottom fibre; point 1 is one offset further toward
            ' the center.
            tabX(0) = -(dRayon - MyBeam.HMembInfOri) * dSinDemi
            tabY(0) = (dRayon - MyBeam.HMembInfOri) * dCosDemi
            tabX(1) = -(dRayon - MyBeam.HMembInfOri - dDecal) * dSinDemi
            tabY(1) = (dRayon - MyBeam.HMembInfOri - dDecal) * dCosDemi
            ' Left edge of the first opening: its center angle minus half the opening angle.
            dAngle = MyBeam.Ouvertures(0).xPos - dAngleOuv / 2
            tabX(2) = dRayon * Math.Sin(dAngle)
            tabY(2) = dRayon * Math.Cos(dAngle)
            tabX(3) = (dRayon - MyBeam.HMembInfOri - dDecal) * Math.Sin(dAngle)
            tabY(3) = (dRayon - MyBeam.HMembInfOri - dDecal) * Math.Cos(dAngle)
            ' Point 4 lies half an offset outward along the end tangent, so the arrow points away
            ' from the measured stretch.
            tabX(4) = tabX(1) - dRef / 2 * dCosDemi
            tabY(4) = tabY(1) - dRef / 2 * dSinDemi
            ' Point 5 lies one offset along the tangent at the opening edge, past point 3, for the
            ' other outward arrow.
            tabX(5) = tabX(3) + dRef * Math.Cos(dAngle)
            tabY(5) = tabY(3) - dRef * Math.Sin(dAngle)
            ' A short horizontal leader toward the center; the left-aligned label starts half an
            ' offset further on.
            tabX(6) = tabX(5) + dRef / 2
            tabY(6) = tabY(5)
            AddLigne(MyGr, MyPen, tabX(0), tabY(0), tabX(1), tabY(1), MyParAff)
            AddLigne(MyGr, MyPen, tabX(2), tabY(2), tabX(3), tabY(3), MyParAff)
            AddLigne(MyGr, MyPen, tabX(1), tabY(1), tabX(3), tabY(3), MyParAff)
            AddFleche(MyGr, MyPen, tabX(1), tabY(1), tabX(4), tabY(4), MyParAff, True, False)
            AddFleche(MyGr, MyPen, tabX(3), tabY(3), tabX(5), tabY(5), MyParAff, True, False)
            AddLigne(MyGr, MyPen, tabX(5), tabY(5), tabX(6), tabY(6), MyParAff)
            ' The left distance is an arc at radius R from the end (−total/2) to the opening edge:
            ' R·(angle + total/2).
            strCote = GetStringInUnit(dRayon * (dAngle + dAngleTotal / 2), Enu_TypeVariable.Dimension, 4, 3, False)
            AddTexte(MyGr, MyBrush, strCote, MyFont, tabX(6) + dRef / 2, tabY(6), MyParAff, HorizontalAlignment.Left, VerticalAlignement.Middle)

            'Extrémité droite;
            tabX(0) = -tabX(0)
            ' The right end mirrors the left: points 0 and 1 take opposite x and keep the same y,
            ' because the beam is symmetric about x = 0.
            tabX(1) = -tabX(1)
            ' Right edge of the last opening: its center angle plus half the opening angle.
            dAngle = MyBeam.Ouvertures(MyBeam.Ouvertures.Count - 1).xPos + dAngleOuv / 2
            tabX(2) = dRayon * Math.Sin(dAngle)
            tabY(2) = dRayon * Math.Cos(dAngle)
            tabX(3) = (dRayon - MyBeam.HMembInfOri - dDecal) * Math.Sin(dAngle)
            tabY(3) = (dRayon - MyBeam.HMembInfOri - dDecal) * Math.Cos(dAngle)
            ' The signs of the tangent steps are reversed so the arrows and the leader point
            ' outward and toward the center on this side.
            tabX(4) = tabX(1) + dRef / 2 * dCosDemi
            tabY(4) = tabY(1) - dRef / 2 * dSinDemi
            tabX(5) = tabX(3) - dRef * Math.Cos(dAngle)
            tabY(5) = tabY(3) + dRef * Math.Sin(dAngle)
            tabX(6) = tabX(5) - dRef / 2
            tabY(6) = tabY(5)
            AddLigne(MyGr, MyPen, tabX(0), tabY(0), tabX(1), tabY(1), MyParAff)
            AddLigne(MyGr, MyPen, tabX(2), tabY(2), tabX(3), tabY(3), MyParAff)
            AddLigne(MyGr, MyPen, tabX(1), tabY(1), tabX(3), tabY(3), MyParAff)
            AddFleche(MyGr, MyPen, tabX(1), tabY(1), tabX(4), tabY(4), MyParAff, True, False)
            AddFleche(MyGr, MyPen, tabX(3), tabY(3), tabX(5), tabY(5), MyParAff, True, False)
            AddLigne(MyGr, MyPen, tabX(5), tabY(5), tabX(6), tabY(6), MyParAff)
            ' The right distance is the arc R·(total/2 − angle) from the opening edge to the right
            ' end; the label is right-aligned at the end of the leader.
            strCote = GetStringInUnit(dRayon * (dAngleTotal / 2 - dAngle), Enu_TypeVariable.Dimension, 4, 3, False)
            AddTexte(MyGr, MyBrush, strCote, MyFont, tabX(6), tabY(6), MyParAff, HorizontalAlignment.Right, VerticalAlignement.Middle)
        End If

        MyPen.Dispose()
        MyBrush.Dispose()
    End Sub
End Class
