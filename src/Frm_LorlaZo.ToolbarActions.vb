Option Strict On

Partial Public Class Frm_LorlaZo
    Inherits System.Windows.Forms.Form

#Region "Déclarations"

    Private Structure strucAffichageGraphique
        Public LargeurO As Single
        Public HauteurO As Single
    End Structure

    'Coefficients de centrage compris entre zéro et un


    'MenuContextuel  

#End Region

#Region "Actions Barre d'outils"

    Private Sub Btn_Expert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Expert.Click

        ' Expert mode also drives lSmartBeam and the physical-limits menu, so all three always
        ' take the same value after a click.
        InfoACB.lExpert = Not InfoACB.lExpert
        Me.Btn_Expert.Checked = InfoACB.lExpert
        InfoACB.lSmartBeam = InfoACB.lExpert
        Me.MenuOptionsLimitationsPhysiques.Visible = InfoACB.lExpert
        MAJ_BarreOutils()

    End Sub

#Region "Actions ZOOM"

    Private Sub Btn_ZoomPlus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_ZoomPlus2.Click

        ' Equality test, so the level climbs one step per click and stops exactly at NBMAXIZOOM.
        If iZoomP(iPoutreEnCours) = NBMAXIZOOM Then Exit Sub

        iZoomP(iPoutreEnCours) += 1
        lMAJ = True
        'Appel tracé
        Me.img_Main.Invalidate()

        ' The scroll bars appear only above zoom level 0, where the drawing is larger than the
        ' view.
        HScrollBar.Visible = iZoomP(iPoutreEnCours) > 0
        VScrollBar.Visible = iZoomP(iPoutreEnCours) > 0

    End Sub

    Private Sub Btn_ZoomMoins_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_ZoomMoins2.Click

        If iZoomP(iPoutreEnCours) = 0 Then Exit Sub

        iZoomP(iPoutreEnCours) -= 1
        lMAJ = True
        'Appel tracé
        Me.img_Main.Invalidate()

        HScrollBar.Visible = iZoomP(iPoutreEnCours) > 0
        VScrollBar.Visible = iZoomP(iPoutreEnCours) > 0

    End Sub

    Private Sub Btn_NoZoom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_NoZoom2.Click

        iZoomP(iPoutreEnCours) = 0
        ' Resetting the zoom also re-centres the view on the middle of the drawing.
        kCentrageX = 0.5
        kCentrageY = 0.5
        lMAJ = True
        'Appel tracé
        Me.img_Main.Invalidate()

        HScrollBar.Visible = False
        VScrollBar.Visible = False

    End Sub

#End Region

#Region "Gestion des barres de défilement"

    ''' <summary>Mise à jour des barres de défilement horizontal et vertical</summary>
    ''' <remarks></remarks>
    Public Sub MAJ_ScrollBars()

        ' Maximum is the scaled drawing width, LargeChange is RAPPORTCADRE times the visible
        ' width, and Value places the thumb at kCentrageX of the free range; for example Maximum
        ' 2000, LargeChange 500 and kCentrageX 0.5 give Value 750. Math.Max keeps Value at 0 or
        ' above when the view is wider than the drawing.
        Me.HScrollBar.Maximum = CInt(VarAff.LargeurO * MyParAff.CRed)
        Me.HScrollBar.LargeChange = CInt(ConstantesDessin3D.RAPPORTCADRE * CSng(Me.img_Main.ClientRectangle.Width))
        Me.HScrollBar.Value = CInt(Math.Max(0.0F, kCentrageX * (Me.HScrollBar.Maximum - Me.HScrollBar.LargeChange)))

        Me.VScrollBar.Maximum = CInt(VarAff.HauteurO * MyParAff.CRed)
        Me.VScrollBar.LargeChange = CInt(ConstantesDessin3D.RAPPORTCADRE * CSng(Me.img_Main.ClientRectangle.Height))
        ' Same mapping, but using 1 - kCentrageY because of the inverted vertical axis; for
        ' example Maximum 1200, LargeChange 400 and kCentrageY 0.75 give Value 200.
        Me.VScrollBar.Value = CInt(Math.Max(0.0F, (1 - kCentrageY) * (Me.VScrollBar.Maximum - Me.VScrollBar.LargeChange)))

        ' When the vertical free range is under one unit, the drawing fits vertically, so the
        ' centring returns to the middle.
        If System.Math.Abs(VScrollBar.Maximum - VScrollBar.LargeChange) < 1 Then kCentrageY = 0.5

    End Sub

    ''' <summary>
    ''' Unlike the vertical bar, this handles ValueChanged, which Windows Forms also raises when
    ''' MAJ_ScrollBars assigns Value in code, so the horizontal coefficient is recomputed from that
    ''' value too. Any exception in the body is swallowed.
    ''' </summary>
    Private Sub HScrollBar_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HScrollBar.ValueChanged

        If lBuild Then Exit Sub

        Try
            ' At zoom 0 the view stays centred whatever the thumb position, and no repaint is
            ' requested.
            If iZoomP(iPoutreEnCours) = 0 Then
                kCentrageX = 0.5
                Exit Sub
            End If

            Dim kR As Single = (Me.HScrollBar.Maximum - Me.HScrollBar.LargeChange)
            ' Inverse of MAJ_ScrollBars: Value 750 over a range of 1500 gives kCentrageX 0.5.
            kCentrageX = Math.Max(0.0F, Me.HScrollBar.Value / kR)
            Me.img_Main.Invalidate()
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Handles Scroll, which is raised by user interaction only, so values assigned in
    ''' MAJ_ScrollBars do not come back through here.
    ''' </summary>
    Private Sub VScrollBar_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles VScrollBar.Scroll

        If lBuild Then Exit Sub

        Try
            If iZoomP(iPoutreEnCours) = 0 Then
                kCentrageY = 0.5
                Exit Sub
            End If

            Dim kR As Single = (Me.VScrollBar.Maximum - Me.VScrollBar.LargeChange)
            ' Inverse of the vertical mapping: Value 200 over a range of 800 gives 1 - 0.25 =
            ' 0.75.
            kCentrageY = Math.Max(0.0F, 1 - (e.NewValue / kR))
            Me.img_Main.Invalidate()

        Catch ex As Exception

        End Try

    End Sub

#End Region

#Region "Gestion Affichage support ou zoom ouverture"

    Private Sub Btn_AfficheSupport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_AfficheSupport.Click

        ' Each display toggle flips its flag, mirrors it on the button's checked state and asks
        ' for a repaint.
        lSupports = Not lSupports
        Me.Btn_AfficheSupport.Checked = lSupports
        img_Main.Invalidate()
    End Sub

    Private Sub Btn_NumerotationOuvertures_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_NumerotationOuvertures.Click

        lNumerotationOuvertures = Not lNumerotationOuvertures
        Me.Btn_NumerotationOuvertures.Checked = lNumerotationOuvertures
        img_Main.Invalidate()

    End Sub

#End Region

#Region "Affichage des connexions"

    Private Sub Btn_DrawConnexion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_DrawConnexion.Click
        lDrawConnexion = Not lDrawConnexion
        Me.Btn_DrawConnexion.Checked = lDrawConnexion
        Me.img_Main.Invalidate()
    End Sub

#End Region

#End Region

    ''' <summary>
    ''' Renders the current beam off-screen at the picture box size on a white background, using the
    ''' same DrawPoutreMain routine as the screen drawing, then puts the bitmap on the clipboard.
    ''' </summary>
    Private Sub Btn_Copy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Copy.Click
        Dim g As Graphics
        Dim imgBMP As Image
        Dim TailleImg As Size = New Size(Me.img_Main.Width, Me.img_Main.Height)

        imgBMP = New Bitmap(TailleImg.Width, TailleImg.Height)
        g = Graphics.FromImage(imgBMP)
        g.Clear(Color.White)
        DrawPoutreMain(g, TailleImg.Width, TailleImg.Height)
        My.Computer.Clipboard.SetImage(imgBMP)
        g.Dispose()

    End Sub
    Private Sub Btn_ExportBIM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_ExportBIM.Click

        ' Only the listed beam types open the export dialog; every other type gets a message
        ' instead.
        Select Case tabPoutres(iPoutreEnCours).Type

            Case Cls_Beam.Enu_TypeBeam.HauteurConstante, Cls_Beam.Enu_TypeBeam.HauteurVariableMonoPente, Cls_Beam.Enu_TypeBeam.HauteurVariableBiPente, Cls_Beam.Enu_TypeBeam.PoutreCourbe, Cls_Beam.Enu_TypeBeam.PoutreMixte, Cls_Beam.Enu_TypeBeam.LWOAcier, Cls_Beam.Enu_TypeBeam.LWOMixte
                Frm_ExportBIM.ShowDialog()
                ' Disposing the default form instance after the dialog closes makes the next
                ' export use a fresh instance.
                Frm_ExportBIM.Dispose()

            Case Else

                MsgBox("BIM export not available for this type of beam")

        End Select

    End Sub

    Private Sub Btn_FermerPoutreEnCours_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Close.Click
        '  Gestion de la fermeture de la poutre courante
        FermerPoutreEnCours()
    End Sub

    Private Sub FermerPoutreEnCours()
        Dim lOK As Boolean
        Dim iRep As DialogResult

        'Impossible de fermer la dernière poutre
        If tabPoutres.Count = 1 Then Exit Sub

        'Test fermeture sans sauvegarde
        If tabPoutres(iPoutreEnCours).DonneesSauvees Then
            iRep = DialogResult.Yes
        Else
            Dim MsgSauve As String = RemplaceDollar(Me.strSaveModif, tabPoutres(iPoutreEnCours).BeamID)
            iRep = DemandeConfirmationYesNoCancel(MsgSauve)
        End If

        ' Cancel, or any other result, leaves lOK False, so nothing is removed.
        Select Case iRep
            Case System.Windows.Forms.DialogResult.Yes
                SaveEnCours(iPoutreEnCours)
                lOK = True
            Case System.Windows.Forms.DialogResult.No
                lOK = True
            Case System.Windows.Forms.DialogResult.Cancel
                lOK = False
            Case Else
        End Select


        If lOK Then


            Dim indexPoutreAffichee As Integer

            ' The tab shown next is the previous one, or the new first tab when index 0 is closed;
            ' for example closing index 3 selects 2.
            If (iPoutreEnCours = 0) Then indexPoutreAffichee = 0 Else indexPoutreAffichee = iPoutreEnCours - 1

            ' All three collections are cut at the same index so they stay aligned for later
            ' lookups by iPoutreEnCours.
            tabPoutres.RemoveAt(iPoutreEnCours)
            iZoomP.RemoveAt(iPoutreEnCours)
            TabControl1.TabPages.RemoveAt(iPoutreEnCours)
            TabControl1.SelectedIndex = indexPoutreAffichee

        End If
    End Sub

    Private Sub TabControl1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TabControl1.MouseDown

        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' The tab context menu is attached on the first right-click and stays attached
            ' afterwards.
            TabControl1.ContextMenuStrip = Me.ContextMenuOnglets
        End If

    End Sub

    Private Sub CtxMnu_Dupliquer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CtxMnu_Dupliquer.Click

        DupliquerPoutre(iPoutreEnCours, False)
    End Sub

    Private Sub CtxMnu_DupliquerLWO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CtxMnu_DupliquerLWO.Click
        DupliquerPoutre(iPoutreEnCours, True)
    End Sub

    Private Sub CtxMnu_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CtxMnu_Save.Click

        SaveEnCours(iPoutreEnCours)
    End Sub

    Private Sub CtxMnu_Fermer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CtxMnu_Fermer.Click

        FermerPoutreEnCours()
    End Sub

    ''' <summary>
    ''' The copy is appended as the last beam, with its own tab and zoom level 0, and the selected
    ''' tab is not changed. With lChangeToLWO, Isotherm becomes LWO and HEM becomes
    ''' CellularSymetrique, other types keep their type, and every copy gets the isolated web
    ''' opening cut.
    ''' </summary>
    Private Sub DupliquerPoutre(ByVal iBeam As Integer, ByVal lChangeToLWO As Boolean)
        Dim iNewBeam As Integer

        'Création de la nouvelle poutre
        tabPoutres.Add(New Cls_Beam(GetTitleForNewBeam))

        iNewBeam = tabPoutres.Count - 1

        'Ajout Tab
        Me.TabControl1.TabPages.Add(New TabPage(tabPoutres(iNewBeam).BeamID))
        iZoomP.Add(0)

        ' The tab caption uses the ID given by the constructor, taken before TransfertFrom copies
        ' the source beam's data.
        tabPoutres(iNewBeam).TransfertFrom(tabPoutres(iBeam))

        If lChangeToLWO Then
            Select Case tabPoutres(iNewBeam).Type
                Case Cls_Beam.Enu_TypeBeam.HauteurConstante
                    tabPoutres(iNewBeam).Type = Cls_Beam.Enu_TypeBeam.LWOAcier
                Case Cls_Beam.Enu_TypeBeam.PoutreMixte
                    tabPoutres(iNewBeam).Type = Cls_Beam.Enu_TypeBeam.LWOMixte
            End Select
            tabPoutres(iNewBeam).Decoupe = Cls_Beam.Enu_TypeDecoupe.IsolatedWebOpening
        End If
    End Sub

#Region "Methodes de test, à neutraliser dans le rendu final"

    Private Sub Btn_TEST_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_TEST.Click

        'TEST POUR DETERMINER LE COUT EVENTUEL DU RAFFRAICHISSEMENT
        '**********************************************************
        Dim k As Long
        k = 0
        ' Invalidates and pumps messages for 100001 iterations (k from 0 until it exceeds 100000)
        ' to measure the cost of repainting.
        Do
            Me.img_Main.Invalidate()
            System.Windows.Forms.Application.DoEvents()
            k += 1
        Loop Until k > 100000
        'FIN TEST**************************************************

    End Sub

#End Region


    Private Sub Chk_DataBase_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chk_DataBase.CheckedChanged
        ' Copies the checkbox state into the shared database option on every change.
        OptionsDataBase.lNewBase = Me.Chk_DataBase.Checked
    End Sub

End Class
