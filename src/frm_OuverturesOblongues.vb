''' <summary>
''' Dialog for choosing, per pair of neighbouring openings of tabPoutres(iPoutreEnCours), between
''' keeping the post and merging them. Each click writes the choice straight into the beam's
''' openings. LocalShape keeps the shapes as they were on opening, so that closing by cancel can
''' restore them and validation can detect a change.
''' </summary>
Public Class Frm_OuverturesOblongues

    '-----------------------------------------------------------------------
    ' Form      : Frm_OuverturesOblongues
    ' Object    : Formulaire Indiquant les regroupements des ouvertures pour 
    '             créer des _D_ouvertures oblongues
    '-----------------------------------------------------------------------

    '     Constantes locales   *********************************************
    Private Const OLIBRE As Int16 = 2               ' Index de liste images
    ''' <summary>
    ''' Image indices into lim_Oblong: OLIBRE and OSELECT belong to the oblong button, MLIBRE and
    ''' MSELECT to the post button.
    ''' </summary>
    Private Const OSELECT As Int16 = 3              ' Index de liste images
    Private Const MLIBRE As Int16 = 4               ' Index de liste images
    Private Const MSELECT As Int16 = 5              ' Index de liste images
    ''' <summary>
    ''' The beam is drawn in the top 75% of Img_Main's height, and the toolbars sit on that dividing
    ''' line.
    ''' </summary>
    Private Const YPARTAGE As Single = 0.75         ' Partage de la fenetre en 2
    '     Variables du module   ********************************************
    Dim strOK As String
    Dim strNext As String
    Dim strCancel As String
    Dim strPrev As String
    ''' <summary>
    ''' True when the dialog was opened with iComWnd other than Nulle, as a wizard step; it decides
    ''' the Valider caption, the Precedent button and the value left in iComWnd on validation.
    ''' </summary>
    Dim lWizard As Boolean
    Dim parAff As strAffichage
    ''' <summary>
    ''' Toolbars and buttons are built on the first paint only; later paints just redraw and update
    ''' them.
    ''' </summary>
    Dim lFirst As Boolean = True
    Dim tabToolBar() As ToolStrip
    Dim tabBouton() As ToolStripButton
    ''' <summary>
    ''' Snapshot of every opening's Shape, taken when the form loads.
    ''' </summary>
    Dim LocalShape() As Cls_Ouverture.Enu_Shape

    ''' <summary>
    ''' GestionLangue must run first, because it reads the incoming iComWnd, which
    ''' InitialisationFenetre then overwrites with Annuler.
    ''' </summary>
    Private Sub Frm_OuverturesOblongues_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        GestionLangue()
        InitialisationFenetre()
    End Sub
    Sub GestionLangue()
        ' +++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
        ' Nom:          GestionLangue()
        ' Action:       Gestion de la langue
        ' Entrée:       rien
        ' Sortie:       rien
        ' +++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
        Dim strLine As cls_LinesOfFile                          ' Traitement des elts connu
        Dim dicoLang As Dictionary(Of String, String)

        ' Reads the "#FRMOUVERTUREOBLONGUE" block of the language file into dicoLang.
        strLine = New cls_LinesOfFile(FileACB.Langue, "#FRMOUVERTUREOBLONGUE")
        dicoLang = New Dictionary(Of String, String)
        strLine.CreationBloc(dicoLang)

        ' A missing key throws out of this block after the message, leaving the remaining captions
        ' at their designer text; the OK/Next choice below still runs.
        Try
            Me.Text = dicoLang("TITLE")


            cmd_Valider.Text = dicoLang("OK")
            cmd_Annuler.Text = dicoLang("CANCEL")
            cmd_Precedent.Text = "< " & dicoLang("PREVIOUS")
            strOK = dicoLang("OK")
            strNext = dicoLang("NEXT") & " >"
            strPrev = "< " & dicoLang("PREVIOUS")
            strCancel = dicoLang("CANCEL")

        Catch ex As Exception : MessageBox.Show("Probleme dans la lecture des champs langue")
        End Try
        If iComWnd = Enu_Fenetre.Nulle Then
            cmd_Valider.Text = strOK
        Else
            cmd_Valider.Text = strNext
        End If
    End Sub
    Sub InitialisationFenetre()
        ' +++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
        ' Nom:          InitialisationFenetre()
        ' Action:       Initialisation de la fenetre
        ' Entrée:       rien
        ' Sortie:       rien
        ' +++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
        lFirst = True
        ' Setting iComWnd to Annuler makes every close count as a cancel unless Valider or
        ' Precedent replaces it, so the window's close box also restores the shapes.
        lWizard = (iComWnd <> Enu_Fenetre.Nulle)

        iComWnd = Enu_Fenetre.Annuler

        Me.Icon = Frm_LorlaZo.Icon

        grp_Main.Text = ""

        'Menu remplacé par boutons à cliquer pour chacune des ouverture
        cmd_Precedent.Visible = lWizard
        Img_Main.Invalidate()
        ' For a beam with no openings this becomes ReDim LocalShape(0 To -1), an empty array.
        ReDim LocalShape(0 To tabPoutres(iPoutreEnCours).Ouvertures.Count - 1)
        For i As Integer = 0 To tabPoutres(iPoutreEnCours).Ouvertures.Count - 1
            LocalShape(i) = tabPoutres(iPoutreEnCours).Ouvertures(i).Shape
        Next
    End Sub
    ''' <summary>
    ''' The lFirst parameter hides the field of the same name. Pair i covers openings i-1 and i, so
    ''' a beam with n openings gets n-1 toolbars.
    ''' </summary>
    Private Sub PositionneToolbars(ByVal myGr As System.Drawing.Graphics, ByVal lFirst As Boolean)

        Dim PosCentre As Single
        Dim PosMontantY As Single
        Dim Bt As Integer

        If lFirst Then
            ReDim tabToolBar(tabPoutres(iPoutreEnCours).Ouvertures.Count - 1)
            ReDim tabBouton(2 * tabPoutres(iPoutreEnCours).Ouvertures.Count - 1)
            ' Each toolbar holds two buttons, post then oblong, whose names carry the pair number
            ' that GestionClickButton parses back. Example: pair 3 gets buttons "M3" at
            ' tabBouton(4) and "O3" at tabBouton(5).
            For i As Integer = 1 To tabPoutres(iPoutreEnCours).Ouvertures.Count - 1
                tabToolBar(i - 1) = New ToolStrip
                Img_Main.Controls.Add(tabToolBar(i - 1))
                tabToolBar(i - 1).AutoSize = True
                tabToolBar(i - 1).GripStyle = ToolStripGripStyle.Hidden
                tabToolBar(i - 1).LayoutStyle = ToolStripLayoutStyle.VerticalStackWithOverflow
                tabToolBar(i - 1).Dock = DockStyle.None
                tabToolBar(i - 1).Anchor = AnchorStyles.None
                tabToolBar(i - 1).Name = "T" & CStr(i)
                tabToolBar(i - 1).RenderMode = ToolStripRenderMode.System
                tabToolBar(i - 1).BackColor = Me.BackColor

                'Boutons permettant de choisir
                'de grouper 2 ouvertures en 1 seule ou de les conserves distinctes
                Bt = 2 * (i - 1) + 1 'L'index 2*i-1 correspond au bouton OBLONGUE
                tabBouton(Bt) = New ToolStripButton
                tabBouton(Bt).Name = "O" & CStr(i)
                tabBouton(Bt).Image = lim_Oblong.Images.Item(OLIBRE)
                tabBouton(Bt).ImageScaling = ToolStripItemImageScaling.SizeToFit
                tabBouton(Bt).Height = 28
                tabBouton(Bt).Width = 28
                tabBouton(Bt).Checked = False
                tabBouton(Bt).ToolTipText = "Ouverture oblongue en supprimant le montant entre les ouvertures " & _
                        "n°" & CStr(i) & " et n°" & CStr(i + 1)
                ' The pair's state is stored on its left opening: OUVERTUREOBLONGUE means merged
                ' with the next opening. If the shape is neither value, both buttons stay
                ' unchecked.
                If tabPoutres(iPoutreEnCours).Ouvertures(i - 1).Shape = Cls_Ouverture.Enu_Shape.OUVERTUREOBLONGUE Then
                    tabBouton(Bt).Checked = True
                End If
                AddHandler tabBouton(Bt).Click, AddressOf GestionClickButton

                Bt = 2 * (i - 1) 'L'index 2*i-2 correspond au bouton du MONTANT
                tabBouton(Bt) = New ToolStripButton
                tabBouton(Bt).Name = "M" & CStr(i)
                tabBouton(Bt).Image = lim_Oblong.Images.Item(MLIBRE)
                tabBouton(Bt).ImageScaling = ToolStripItemImageScaling.SizeToFit
                tabBouton(Bt).Height = 28
                tabBouton(Bt).Width = 28
                tabBouton(Bt).ToolTipText = "Montant entre les cellules " & _
                        "n°" & CStr(i) & " et n°" & CStr(i + 1)
                tabBouton(Bt).Checked = False
                If tabPoutres(iPoutreEnCours).Ouvertures(i - 1).Shape = Cls_Ouverture.Enu_Shape.OUVERTURECIRCULAIRE Then
                    tabBouton(Bt).Checked = True
                End If
                AddHandler tabBouton(Bt).Click, AddressOf GestionClickButton
                tabToolBar(i - 1).Items.AddRange(New System.Windows.Forms.ToolStripItem() _
                    {tabBouton(2 * (i - 1)), tabBouton(2 * (i - 1) + 1)})

                ' The toolbar is centred on the midpoint of the two openings' xPos, converted to
                ' screen pixels. Example: openings at 1000 and 1600 give 1300.
                PosMontantY = (tabPoutres(iPoutreEnCours).Ouvertures(i - 1).xPos + tabPoutres(iPoutreEnCours).Ouvertures(i).xPos) / 2
                tabToolBar(i - 1).Left = CInt(xEcran(parAff, PosMontantY)) - CInt(tabToolBar(i - 1).Width / 2)
                tabToolBar(i - 1).Top = CInt(Img_Main.Height * YPARTAGE)
            Next i
            MAJ_ToolBars()
        End If

        ' Converts the screen dividing line back to world units, so the post lines reach from
        ' HMembInfOri down to the toolbars.
        PosCentre = yUnivers(parAff, Img_Main.Height * YPARTAGE)
        For i As Integer = 1 To tabPoutres(iPoutreEnCours).Ouvertures.Count - 1

            ' Pairs touching a closed cell get no line, matching MAJ_ToolBars, which hides their
            ' toolbars.
            If tabPoutres(iPoutreEnCours).Ouvertures(i - 1).Remplissage <> Cls_Ouverture.Enu_Remplissage.CELLULEFERMEE _
                And tabPoutres(iPoutreEnCours).Ouvertures(i).Remplissage <> Cls_Ouverture.Enu_Remplissage.CELLULEFERMEE Then

                PosMontantY = (tabPoutres(iPoutreEnCours).Ouvertures(i - 1).xPos + tabPoutres(iPoutreEnCours).Ouvertures(i).xPos) / 2
                AddLigne(myGr, PosMontantY, tabPoutres(iPoutreEnCours).HMembInfOri, PosMontantY, PosCentre, parAff)
            End If

        Next i
    End Sub

    ''' <summary>
    ''' The sender is late-bound, so it must be a ToolStripButton named as in PositionneToolbars.
    ''' Example: "O2" gives Typ "O" and NumOuv 2, which sets opening index 1 to oblong and unchecks
    ''' the post button at index 2.
    ''' </summary>
    Private Sub GestionClickButton(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim NumOuv As Integer
        Dim Typ As String
        Dim Ouv As String
        ' Clicking an already checked button leaves it checked and rewrites the same shape. The
        ' two buttons of a pair therefore act as a radio pair.
        sender.checked = True
        Ouv = sender.name.ToString.Substring(1)
        Typ = sender.name.ToString.Substring(0, 1)
        NumOuv = CInt(Ouv)
        If Typ = "M" Then
            tabPoutres(iPoutreEnCours).Ouvertures(NumOuv - 1).Shape = Cls_Ouverture.Enu_Shape.OUVERTURECIRCULAIRE
            Me.tabBouton(2 * (NumOuv - 1) + 1).Checked = False
        Else
            tabPoutres(iPoutreEnCours).Ouvertures(NumOuv - 1).Shape = Cls_Ouverture.Enu_Shape.OUVERTUREOBLONGUE
            Me.tabBouton(2 * (NumOuv - 1)).Checked = False
        End If

        ' Repainting runs MAJ_ToolBars, which enables or disables the neighbouring toolbars for
        ' the new choice.
        Img_Main.Invalidate()
    End Sub


    Private Sub Img_Main_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Img_Main.Paint
        ' +++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
        ' Nom:          Img_Main_Paint
        ' Action:       procedure d'affichage à l'appel de la fonction paint du PictureBox
        ' Entrée:       evenement
        ' Sortie:       rien
        ' +++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++

        tabPoutres(iPoutreEnCours).FilledDraw(e.Graphics, Img_Main.Height * YPARTAGE, Img_Main.Width, parAff, True, False, False, False, True)

        ' Toolbars are positioned after FilledDraw, so that parAff holds the scale used by xEcran
        ' and yUnivers.
        PositionneToolbars(e.Graphics, lFirst)
        MAJ_ToolBars()
        lFirst = False
    End Sub

    ''' <summary>
    ''' Recomputes toolbar states from the openings on every paint. Everything is enabled first,
    ''' then narrowed down.
    ''' </summary>
    Private Sub MAJ_ToolBars()
        For i As Integer = 0 To -2 + tabPoutres(iPoutreEnCours).Ouvertures.Count
            tabToolBar(i).Enabled = True
        Next
        For i As Integer = 0 To -1 + tabPoutres(iPoutreEnCours).Ouvertures.Count
            ' A closed cell hides the toolbar on each side of it: for opening i, toolbars i-1 and
            ' i when they exist.
            If tabPoutres(iPoutreEnCours).Ouvertures(i).Remplissage = Cls_Ouverture.Enu_Remplissage.CELLULEFERMEE Then
                If i > 0 Then tabToolBar(i - 1).Visible = False
                If i < tabPoutres(iPoutreEnCours).Ouvertures.Count - 1 Then tabToolBar(i).Visible = False
            Else
                ' An oblong opening i merges pair i, so the neighbouring pairs i-1 and i+1 are
                ' disabled, and no opening can join two merges. Example: with five openings and
                ' opening 2 oblong, toolbars 1 and 3 are disabled.
                If tabPoutres(iPoutreEnCours).Ouvertures(i).Shape = Cls_Ouverture.Enu_Shape.OUVERTUREOBLONGUE Then
                    If i > 0 Then tabToolBar(i - 1).Enabled = False
                    ' The bound Count-1 is the number of toolbars, so i+1 stays a valid toolbar
                    ' index.
                    If i + 1 < tabPoutres(iPoutreEnCours).Ouvertures.Count - 1 Then tabToolBar(i + 1).Enabled = False
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Shapes are already written to the beam on each click. This only compares them with the
    ''' snapshot and marks the beam unsaved when at least one differs.
    ''' </summary>
    Private Sub TransfertDonnees()
        Dim Modif As Boolean = False
        For i As Integer = 0 To tabPoutres(iPoutreEnCours).Ouvertures.Count - 1
            If tabPoutres(iPoutreEnCours).Ouvertures(i).Shape <> LocalShape(i) Then
                Modif = True
            End If
        Next
        If Modif Then
            tabPoutres(iPoutreEnCours).DonneesSauvees = False
        End If
    End Sub

    Private Sub cmd_Precedent_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmd_Precedent.Click
        ' +++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
        ' Nom:          cmd_Precedent_Click
        ' Action:       Clique sur le bouton precedent. Recopie les reglages
        '               dans la scructure et quit
        ' Entrée:       Sender, parametres de l'evenement
        ' Sortie:       rien
        ' +++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
        TransfertDonnees()
        ' Cellules tells the caller to go back to the previous wizard step; the changes made here
        ' are kept.
        iComWnd = Enu_Fenetre.Cellules
        Me.Close()
    End Sub

    Private Sub cmd_Valider_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmd_Valider.Click
        ' +++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
        ' Nom:          cmd_valider_Click
        ' Action:       Clique sur le bouton de validation. Recopie les reglages
        '               dans la scructure et quit
        ' Entrée:       Sender, parametres de l'evenement
        ' Sortie:       rien
        ' +++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
        TransfertDonnees()

        ' As a wizard step, Chargement is left for the caller; as a standalone dialog, Nulle.
        If lWizard Then
            iComWnd = Enu_Fenetre.Chargement
        Else
            iComWnd = Enu_Fenetre.Nulle
        End If
        Me.Close()
    End Sub

    Private Sub Frm_OuverturesOblongues_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Only the Annuler value set at load restores the snapshot. Valider and Precedent replace
        ' it before Close, so their changes are kept.
        If iComWnd = Enu_Fenetre.Annuler Then
            For i As Integer = 0 To tabPoutres(iPoutreEnCours).Ouvertures.Count - 1
                tabPoutres(iPoutreEnCours).Ouvertures(i).Shape = LocalShape(i)
            Next
        End If

    End Sub

    ''' <summary>
    ''' The close goes through FormClosing, where iComWnd is still Annuler, so the shapes are
    ''' restored.
    ''' </summary>
    Private Sub cmd_Annuler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Annuler.Click
        Me.Close()
    End Sub
  End Class
