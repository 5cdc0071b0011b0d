Option Explicit On

Imports System.Windows.Forms
Imports System.Drawing
Imports System.Drawing.Drawing2D

''' <summary>
''' Lets the user edit the stiffening of each web opening of the current beam on a private working
''' copy, and writes the edits back to the global beam only on validation. The load handler copies
''' the global beam into MyBeam, fills the grade list and selects the first opening. Hovering and
''' clicking on the elevation drawing change the hovered and selected opening indexes, which every
''' paint handler and every input handler reads. Radio buttons, the check box and the three text
''' boxes write straight into the selected opening of MyBeam and invalidate the three drawings. The
''' lBuild flag keeps those handlers from writing while the form itself is filling the controls.
''' </summary>
Public Class Frm_EtatOuverturesLWO_NEW

    'Gestion des variables de langues
    Private strOK As String
    ''' <summary>
    ''' Localised button captions, with the arrows already added where the text is built.
    ''' </summary>
    Private strNext As String
    Private strCancel As String
    Private strPrev As String
    Private strStiffOpen As String
    Private strNoStiffeningCircular As String
    ''' <summary>
    ''' Title shown in the section group when the beam has no openings.
    ''' </summary>
    Private strNoOpening As String

    'Declarations des variables et des objets
    Private lBuild As Boolean
    ''' <summary>
    ''' True when another window opened this form as a wizard step; it decides whether the Previous
    ''' button is visible.
    ''' </summary>
    Private lWizard As Boolean
    ''' <summary>
    ''' Working copy of the current beam; all edits land here first, and tabPoutres is touched only
    ''' in TransfertSaisie.
    ''' </summary>
    Private MyBeam As New Cls_Beam("Local")
    ''' <summary>
    ''' Screen mapping of the last elevation paint; WhereIsTheMouse reuses it, so hit tests follow
    ''' whatever the picture last showed.
    ''' </summary>
    Private MyParAff As strAffichage
    Private ParAffSection As strAffichage
    Private ParAffOuv As strAffichage
    ''' <summary>
    ''' Index of the opening under the mouse, or -1 when the mouse is over no opening.
    ''' </summary>
    Private iCellMouseMove As Int32 = -1
    ''' <summary>
    ''' Hover index at the last repaint, so the elevation is invalidated only when the hovered
    ''' opening changes.
    ''' </summary>
    Private iCellMouseMovePrev As Int32 = -1
    ''' <summary>
    ''' Index of the selected opening, or -1 when the beam has no openings; every input handler
    ''' writes to this opening.
    ''' </summary>
    Private iCellEnCours As Int32 = -1
    Private xSouris, ySouris As Single
    Private xReel, yReel As Single

    ''' <summary>
    ''' Share of the elevation box height given to the beam drawing; DrawMain passes 0.6 times the
    ''' height to the fitting call.
    ''' </summary>
    Private Const SEPARATION As Double = 0.6
    Private Const BORDURE As Single = 10.0

    ''' <summary>
    ''' Captions are loaded before the initialisation runs.
    ''' </summary>
    Private Sub Frm_EtatOuverturesLWO_NEW_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lWizard = (iComWnd <> Enu_Fenetre.Nulle)
        GestionLangues()
        InitialisationFenetre()
    End Sub

    Private Sub InitialisationFenetre()

        ' Held True for the whole set-up so that the change handlers fired while the controls are
        ' filled do not write back into MyBeam.
        lBuild = True

        'Icon de la form
        Icon = Frm_LorlaZo.Icon

        ' Test si c'est le wizard qui affiche la form
        lWizard = (iComWnd <> Enu_Fenetre.Nulle)
        ' Reads the shared window marker to detect wizard mode, then resets it, so cancel is the
        ' default outcome unless other code changes it.
        iComWnd = Enu_Fenetre.Annuler

        ' Gestion des visibilites
        cmd_Precedent.Visible = lWizard

        'Declaration de la poutre d'etude
        MyBeam.TransfertFrom(tabPoutres(iPoutreEnCours))

        'Gestion du positionnement du panelmessage
        Pan_Message.Top = Pan_DimensionsRaid.Top
        ' The message panel takes the same place as the dimensions panel; the two are shown one at
        ' a time, depending on the opening shape.
        Pan_Message.Width = Pan_DimensionsRaid.Width
        Pan_Message.Left = Pan_DimensionsRaid.Left
        Pan_Message.Height = Pan_DimensionsRaid.Height

        'Remplissage de la liste d'acier
        RemplirListeAcier()
        ' The grade is set after the list is filled, because a drop-down list can only show a
        ' value that is one of its items.
        cmb_Nuance.Text = MyBeam.RingNuance

        ' With openings the first one is selected; with none, every editing control is hidden and
        ' iCellEnCours stays -1, which the drawing code relies on.
        If MyBeam.Ouvertures.Count > 0 Then
            iCellEnCours = 0
            AffichageOuvertureEnCours(iCellEnCours)
        Else
            img_Ouverture.Visible = False
            img_SectionOuverture.Visible = False
            Pan_DimensionsRaid.Visible = False
            pan_Raidissage.Visible = False
            grp_Section.Text = strNoOpening
            etq_Message.Visible = False
        End If

        ' Painting is deferred; invalidating here means the first paints see the finished MyBeam
        ' and the selection.
        MAJ_Images()

        lBuild = False

    End Sub
    ''' <summary>
    ''' Reads the language block into a dictionary and sets every caption from it.
    ''' </summary>
    Private Sub GestionLangues()

        Dim MyDico As Dictionary(Of String, String)
        Dim TheFile As New cls_LinesOfFile(FileACB.Langue, "#FRMCELLULESLWO")

        MyDico = New Dictionary(Of String, String)
        ' On construit le dico
        TheFile.CreationBloc(MyDico)
        ' A missing key throws at the first gap, so the captions and strings after it keep their
        ' designer text or stay Nothing; the error is only reported.
        Try
            ' On remplit les champs
            Me.Text = MyDico.Item("TITLE")
            cmd_Valider.Text = MyDico.Item("OK")
            cmd_Annuler.Text = MyDico.Item("CANCEL")
            cmd_Precedent.Text = "< " & MyDico.Item("PREVIOUS")
            grp_Main.Text = ""
            etq_Raidissage.Text = MyDico.Item("STIFFENING")
            etq_Dimensions.Text = MyDico.Item("STDIM")
            etq_Annonce.Text = MyDico.Item("LABELHELP")
            strOK = MyDico.Item("OK")
            strNext = MyDico.Item("NEXT") & " >"
            strPrev = "< " & MyDico.Item("PREVIOUS")
            strCancel = MyDico.Item("CANCEL")
            strStiffOpen = MyDico.Item("STIFFENINGOUV")
            opt_NoRaidisseur.Text = MyDico.Item("NOSTIFF")
            opt_RaidisseurSingle.Text = MyDico.Item("SINGLESIDEDST")
            opt_RaidisseurDouble.Text = MyDico.Item("DOUBLESIDEDST")
            chk_Transverse.Text = MyDico.Item("VERTICALST")
            strNoStiffeningCircular = MyDico("WARNINGCIRC")
            etq_Largeur.Text = MyDico("STWIDTH")
            etq_Epaisseur.Text = MyDico("STTHICKNESS")
            etq_Ancrage.Text = MyDico("STANCHORAGEL")
            grp_AcierRaid.Text = MyDico("GRADE")
            etq_Acier.Text = MyDico("GRWARNING")
            etq_Nuance.Text = MyDico("GRADE2")
            strNoOpening = MyDico("NOOPEN")

        Catch ex As Exception
            GestionErreursACB(Me.Name, "GestionLangue", "Probleme dans la lecture des champs langue")
        End Try

        If Not lWizard Then
            cmd_Valider.Text = strOK
        Else
            cmd_Valider.Text = strNext
        End If

    End Sub
    ''' <summary>
    ''' Invalidates the three picture boxes so their Paint handlers redraw them from MyBeam; nothing
    ''' is drawn here.
    ''' </summary>
    Private Sub MAJ_Images()

        img_Main.Invalidate()
        img_SectionOuverture.Invalidate()
        img_Ouverture.Invalidate()

    End Sub
    ''' <summary>
    ''' Rebuilds the grade list from the shared grade array; the loop bound is the array's upper
    ''' index, so every element from 0 to the last is added.
    ''' </summary>
    Private Sub RemplirListeAcier()
        Dim iBcl As Int32

        cmb_Nuance.Items.Clear()
        For iBcl = 0 To Cls_Acier.ListeNuance.GetUpperBound(0)
            cmb_Nuance.Items.Add(Cls_Acier.ListeNuance(iBcl))
        Next iBcl

    End Sub
    ''' <summary>
    ''' Shared by Valider and Précédent: both validate, copy the edits to the global beam, flag it
    ''' as modified only if a value really changed, set the window marker for the caller, then close.
    ''' </summary>
    Private Sub cmd_Valider_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Valider.Click, cmd_Precedent.Click
        'Validation de la page
        Dim lModif As Boolean

        If ValideSaisie() Then

            ' Transfert de la saisie si c'est valide
            TransfertSaisie(lModif)

            ' lModif starts False and is set only by TransfertSaisie, so an untouched form leaves
            ' the beam's modified state alone.
            If lModif Then
                tabPoutres(iPoutreEnCours).EstModifiee()
            End If

            ' Outside the wizard Nulle tells the caller the edits were kept; inside it, Previous
            ' goes back to the slab (composite) or cut step and Next goes on to the restraints.
            If Not lWizard Then
                iComWnd = Enu_Fenetre.Nulle
            ElseIf sender Is cmd_Precedent Then
                If tabPoutres(iPoutreEnCours).EstPoutreMixte Then iComWnd = Enu_Fenetre.Dalle Else iComWnd = Enu_Fenetre.Decoupe
            Else
                iComWnd = Enu_Fenetre.MaintienLateral
            End If

            Me.Close()
        End If
    End Sub
    Private Sub cmd_Annuler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Annuler.Click

        Me.Close()
    End Sub
    ''' <summary>
    ''' Copies stiffener width, thickness, anchorage, the vertical flag and the stiffening type of
    ''' each opening from MyBeam into the global beam, matching by index, and raises lModif on any
    ''' difference.
    ''' </summary>
    Private Sub TransfertSaisie(ByRef lModif As Boolean)
        Dim iBcl As Int32, lTempo As Boolean

        For iBcl = 0 To MyBeam.Ouvertures.Count - 1

            lTempo = False
            GereTransfertValeur(MyBeam.Ouvertures(iBcl).Raidisseur.aVs, tabPoutres(iPoutreEnCours).Ouvertures(iBcl).Raidisseur.aVs, lTempo)
            GereTransfertValeur(MyBeam.Ouvertures(iBcl).Raidisseur.bSl, tabPoutres(iPoutreEnCours).Ouvertures(iBcl).Raidisseur.bSl, lTempo)
            GereTransfertValeur(MyBeam.Ouvertures(iBcl).Raidisseur.tSl, tabPoutres(iPoutreEnCours).Ouvertures(iBcl).Raidisseur.tSl, lTempo)
            GereTransfertValeur(MyBeam.Ouvertures(iBcl).lRaidissageVertical, tabPoutres(iPoutreEnCours).Ouvertures(iBcl).lRaidissageVertical, lTempo)
            ' A changed stiffener value also clears the global opening's lDefault flag, marking
            ' its stiffener as set by the user.
            If lTempo Then
                lModif = True
                tabPoutres(iPoutreEnCours).Ouvertures(iBcl).Raidisseur.lDefault = False
            End If

            If MyBeam.Ouvertures(iBcl).RaidissageLongi <> tabPoutres(iPoutreEnCours).Ouvertures(iBcl).RaidissageLongi Then
                lModif = True
            End If
            tabPoutres(iPoutreEnCours).Ouvertures(iBcl).RaidissageLongi = MyBeam.Ouvertures(iBcl).RaidissageLongi

            ' The grade is compared and copied inside the opening loop, so with zero openings the
            ' loop body never runs and the grade is not written back.
            If cmb_Nuance.Text <> tabPoutres(iPoutreEnCours).RingNuance Then
                lModif = True
            End If
            tabPoutres(iPoutreEnCours).RingNuance = cmb_Nuance.Text

        Next iBcl
    End Sub

    Private Function ValideSaisie() As Boolean

        Return True

    End Function
    ''' <summary>
    ''' Always copies the local value over the global one; the flag is only ever set to True here,
    ''' never cleared, so callers must start it at False.
    ''' </summary>
    Private Sub GereTransfertValeur(ByVal ValeurLocale As Double, ByRef ValeurGlobale As Double, ByRef lModif As Boolean)
        If ValeurGlobale <> ValeurLocale Then lModif = True
        ValeurGlobale = ValeurLocale
    End Sub
    ''' <summary>
    ''' Boolean version of the same copy-and-flag rule, used for the vertical stiffener flag.
    ''' </summary>
    Private Sub GereTransfertValeur(ByVal ValeurLocale As Boolean, ByRef ValeurGlobale As Boolean, ByRef lModif As Boolean)
        If ValeurGlobale <> ValeurLocale Then lModif = True
        ValeurGlobale = ValeurLocale
    End Sub

    Private Sub img_Main_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles img_Main.Paint
        DrawMain(e.Graphics, img_Main.ClientRectangle.Width, img_Main.ClientRectangle.Height)
    End Sub
    ''' <summary>
    ''' Draws the beam elevation, the hovered opening, the selected opening and the continuity
    ''' stiffeners, and stores the screen mapping for mouse hit tests.
    ''' </summary>
    Sub DrawMain(ByVal MyGr As Graphics, ByVal sWI As Single, ByVal sHI As Single)

        Dim Police As New Font("Arial", 8, FontStyle.Bold)
        Dim PenRaid As Pen
        Dim XminUniv, yMinUniv, XmaxUniv, yMaxUniv As Double
        Dim iTempoCell As Int32

        MyBeam.ValeursEnveloppes(XminUniv, XmaxUniv, yMinUniv, yMaxUniv, False)
        ' The beam envelope is fitted into the full width but only SEPARATION of the height; a
        ' 113-pixel box gives the beam about 68 pixels.
        MyParAff = GetParametresAffichage(XminUniv, yMinUniv, XmaxUniv - XminUniv, yMaxUniv - yMinUniv, sWI, SEPARATION * sHI)

        MyBeam.FilledDrawBasic(MyGr, sHI, sWI, MyParAff, False, True, True, False, False, False, True, 0.0)

        If (iCellMouseMove > -1) Then
            ' Opening numbers shown to the user are one-based, hence the index plus one.
            DrawOuvertureSouris(MyGr, False, MyBeam.Ouvertures(iCellMouseMove), (iCellMouseMove + 1), MyBeam.RingEp, False, Police, MyParAff)
        End If

        ' The selected opening is drawn after the hovered one so its highlight stays on top when
        ' both are the same.
        iTempoCell = iCellEnCours
        If (iCellEnCours >= 0) Then
            DrawOuvertureSouris(MyGr, False, MyBeam.Ouvertures(iTempoCell), iTempoCell + 1, MyBeam.RingEp, True, Police, MyParAff)
        End If

        'Dessin des raidisseurs de continuité
        PenRaid = New Pen(Color.Black, 0.5)
        MyBeam.DrawFilledRaidissage(MyGr, MyParAff, PenRaid)
        PenRaid.Dispose()

        Police.Dispose()
    End Sub
    ''' <summary>
    ''' Remembers the cursor position, finds the opening under it and repaints only when the hovered
    ''' opening changes, which avoids a repaint on every mouse move.
    ''' </summary>
    Private Sub img_Main_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles img_Main.MouseMove

        xSouris = e.X
        ySouris = e.Y

        WhereIsTheMouse()
        If iCellMouseMove <> iCellMouseMovePrev Then
            img_Main.Invalidate()
            iCellMouseMovePrev = iCellMouseMove
        End If

        If iCellMouseMove >= 0 Then 'Une case
            img_Main.Cursor = System.Windows.Forms.Cursors.Hand
        Else
            img_Main.Cursor = System.Windows.Forms.Cursors.Default
        End If

    End Sub
    ''' <summary>
    ''' Converts the cursor to beam coordinates with the last paint's mapping and takes the first
    ''' opening whose circle contains it; it does nothing while the form is building.
    ''' </summary>
    Private Sub WhereIsTheMouse()

        Dim IndexCourant As Integer
        Dim Trouve As Boolean

        If lBuild Then Exit Sub

        ' Transformation des coordonnes ecran en coordonnees beams
        xReel = CSng(xUnivers(MyParAff, xSouris))
        yReel = CSng(yUnivers(MyParAff, ySouris))

        IndexCourant = -1
        Trouve = False
        ' Linear search in index order: where circles overlap, the lower index wins. An exception
        ' leaves iCellMouseMove at its previous value.
        Try
            ' Boucle sur les foureaux tant qu'on n'a rien trouvee
            While IndexCourant < MyBeam.Ouvertures.Count - 1 And Trouve = False
                IndexCourant = IndexCourant + 1
                Trouve = IsSurOuverture(IndexCourant, xReel, yReel)
            End While

            If Trouve = True Then

                ' On a trouve une case 
                iCellMouseMove = IndexCourant
            Else
                iCellMouseMove = -1
            End If
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Circle hit test that compares squared distances, so no square root is needed: centre (2.0,
    ''' 0.3), diameter 0.4 and point (2.1, 0.3) give 0.01 &lt;= 0.04, a hit. Every shape is tested
    ''' with its Diametre.
    ''' </summary>
    Private Function IsSurOuverture(ByVal Indice As Int32, ByVal xReel As Single, ByVal yReel As Single) As Boolean
        Dim sDistance As Double, lResult As Boolean

        sDistance = Math.Pow((xReel - MyBeam.Ouvertures(Indice).xPos), 2) + Math.Pow((yReel - MyBeam.Ouvertures(Indice).yPos), 2)
        lResult = (sDistance <= Math.Pow(MyBeam.Ouvertures(Indice).Diametre, 2) / 4)

        Return lResult

    End Function
    ''' <summary>
    ''' A click selects the hovered opening only if it differs from the current one, then repaints
    ''' and reloads the controls for it; a click over no opening changes nothing.
    ''' </summary>
    Private Sub img_Main_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles img_Main.MouseClick
        If (iCellMouseMove > -1) Then
            ' On clique sur une cellule
            If (iCellEnCours <> iCellMouseMove) Then
                iCellEnCours = iCellMouseMove
                MAJ_Images()
                AffichageOuvertureEnCours(iCellEnCours)
            End If
        End If
    End Sub

    Private Sub img_SectionOuverture_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles img_SectionOuverture.Paint
        DrawSectionOuverture(e.Graphics, img_SectionOuverture.ClientRectangle.Width, img_SectionOuverture.ClientRectangle.Height)
    End Sub
    ''' <summary>
    ''' Fits the section view to the upper section's flange width and total height, then draws the
    ''' cross-section at the selected opening.
    ''' </summary>
    Private Sub DrawSectionOuverture(ByVal MyGr As Graphics, ByVal sWI As Single, ByVal sHI As Single)
        Dim XmaxMainBeam, XminMainBeam, YmaxMainBeam, YminMainBeam As Double
        ' Dessin des enveloppes pour les beams
        ValeurEnveloppesSectionOuverture(XminMainBeam, XmaxMainBeam, YminMainBeam, YmaxMainBeam)
        ' Recuperation des infos de zoom
        ParAffSection = GetParametresAffichage(XminMainBeam, YminMainBeam, XmaxMainBeam - XminMainBeam, YmaxMainBeam - YminMainBeam, sWI, sHI)
        DrawSectionOuvertureSelect(MyGr, ParAffSection, sWI, sHI)
    End Sub
    ''' <summary>
    ''' Box centred on the section axis: Bf wide and Ht tall, so the view scale follows the section
    ''' size only.
    ''' </summary>
    Private Sub ValeurEnveloppesSectionOuverture(ByRef xMin As Double, ByRef xMax As Double, ByRef yMin As Double, ByRef yMax As Double)
        xMin = -MyBeam.SectionSup.Bf / 2
        xMax = -xMin
        yMin = -MyBeam.SectionSup.Ht / 2
        yMax = MyBeam.SectionSup.Ht / 2
    End Sub
    ''' <summary>
    ''' Draws the cross-section through the selected opening: the section, the hole cut in the web,
    ''' optional vertical stiffeners and the horizontal plates above and below the hole.
    ''' </summary>
    Private Sub DrawSectionOuvertureSelect(ByVal MyGr As Graphics, ByVal LocalParAff As strAffichage, ByVal sWI As Single, ByVal sHI As Single)
        If MyBeam.Ouvertures.Count <= 0 Then Exit Sub

        Dim VarBeamH As Double 'Hauteur de l'ame
        Dim VarOuvH As Double 'Hauteur de l'ouverture
        Dim VarOuvExcent As Double 'Excentrement
        ' Index 0 is never used; the loops run from 1, so index 1 (+1) draws on the right side of
        ' the web and index 2 (-1) on the left.
        Dim tabMirror() As Double = {0, 1, -1}
        ' For the vertical stiffeners index 1 draws on the left and index 2 on the right, so
        ' single-sided places them opposite the horizontal plate.
        Dim tabMirrorVert() As Boolean = {True, True, False}
        Dim iMax As Int32
        Dim varBsl, varTsl, sDecalageInt, varOuvRc As Double
        Dim FactRing As Double
        Dim lRaidissageVertical As Boolean
        Dim iDoubleSided As Int32
        Dim BrushBeamSup As LinearGradientBrush
        Dim BrushBeam As LinearGradientBrush
        Dim ipCellEnCours As Int32
        Dim iRaid As Int32

        ' Falls back to opening 0 when nothing is selected; the early exit above ensures at least
        ' one opening exists.
        If (iCellEnCours >= 0) Then
            ipCellEnCours = iCellEnCours
        Else
            ipCellEnCours = 0
        End If
        FactRing = Math.Sqrt(2) ' Pour la longueur du raidisseur d'ouverture

        VarOuvExcent = MyBeam.Ouvertures(ipCellEnCours).Excentrement(MyBeam.SectionSup.Ht / 2)
        VarOuvH = MyBeam.Ouvertures(ipCellEnCours).Hauteur
        varOuvRc = MyBeam.SectionSup.Rc

        ' Clear web height between the flanges, used as the full height of the vertical stiffener.
        VarBeamH = MyBeam.SectionSup.Ht - 2 * MyBeam.SectionSup.Tf

        lRaidissageVertical = (MyBeam.Ouvertures(iCellEnCours).RaidissageLongi <> Cls_Ouverture.Enu_RaidissageLongi.NonRaidie)
        ' Dessin de la section ACIER SUPERIEUR
        BrushBeamSup = New LinearGradientBrush(New PointF(0, 0), New PointF(sWI, sHI), Color.DarkGray, ColorBeamSup.Couleur)
        MyBeam.SectionSup.DrawSectionNue(MyGr, BrushBeamSup, LocalParAff, True)
        BrushBeam = New LinearGradientBrush(New PointF(0, 0), New PointF(sWI, sHI), Color.LightGray, Color.White)

        ' On dessine la fenetre ouverte
        AddRectanglePlein(MyGr, BrushBeam, Pens.Black, -MyBeam.SectionSup.Tw / 2, VarOuvExcent - VarOuvH / 2, MyBeam.SectionSup.Tw / 2, VarOuvExcent + VarOuvH / 2, LocalParAff, True, True)

        ' iMax is the number of web sides that carry plates: 0, 1 or 2.
        Select Case MyBeam.Ouvertures(ipCellEnCours).RaidissageLongi
            Case Cls_Ouverture.Enu_RaidissageLongi.NonRaidie
                iMax = 0
            Case Cls_Ouverture.Enu_RaidissageLongi.SingleSided
                iMax = 1
            Case Cls_Ouverture.Enu_RaidissageLongi.DoubleSided
                iMax = 2
        End Select

        ' The thickness tSl sets the plate's vertical size in this view, and the width bSl sets
        ' how far it stands out from the web.
        varBsl = MyBeam.Ouvertures(iCellEnCours).Raidisseur.tSl
        varTsl = MyBeam.Ouvertures(iCellEnCours).Raidisseur.bSl

        ' Moves each plate centre away from the hole edge: tSl = 10 gives 10 x 2.414 / 2 = 12.07,
        ' so the plate runs from 7.07 to 17.07 beyond the edge.
        sDecalageInt = varBsl * (1 + FactRing) / 2

        ' Vertical stiffeners are drawn only when the opening is stiffened and its vertical flag
        ' is set.
        If lRaidissageVertical And MyBeam.Ouvertures(iCellEnCours).lRaidissageVertical Then
            For iRaid = 1 To iMax
                DrawRaidisseurVertical(MyGr, LocalParAff, tabMirrorVert(iRaid), varTsl, VarBeamH, MyBeam.SectionSup.Tw, varOuvRc)
            Next
        End If

        ' Each side gets one plate above and one below the hole, at the excentricity plus or minus
        ' half the hole height plus the offset.
        For iDoubleSided = 1 To iMax
            ' On dessine les raidisseurs, completement
            AddRectanglePlein(MyGr, Color.Yellow, tabMirror(iDoubleSided) * MyBeam.SectionSup.Tw / 2, VarOuvExcent + VarOuvH / 2 + sDecalageInt + varBsl / 2, tabMirror(iDoubleSided) * (MyBeam.SectionSup.Tw + varTsl), VarOuvExcent + VarOuvH / 2 + sDecalageInt - varBsl / 2, LocalParAff, True)
            AddRectanglePlein(MyGr, Color.Yellow, tabMirror(iDoubleSided) * MyBeam.SectionSup.Tw / 2, VarOuvExcent - VarOuvH / 2 - sDecalageInt - varBsl / 2, tabMirror(iDoubleSided) * (MyBeam.SectionSup.Tw + varTsl), VarOuvExcent - VarOuvH / 2 - sDecalageInt + varBsl / 2, LocalParAff, True)
        Next

        BrushBeamSup.Dispose()
        BrushBeam.Dispose()
    End Sub
    ''' <summary>
    ''' Fills one vertical stiffener as a closed seven-point outline against the web face, with both
    ''' ends cut at 45 degrees by Rc so they clear the root radius at the flanges.
    ''' </summary>
    Private Sub DrawRaidisseurVertical(ByVal MyGr As Graphics, ByVal LocalParAff As strAffichage, ByVal lGauche As Boolean, ByVal bRaid As Double, ByVal Hw As Double, ByVal Tw As Double, ByVal Rc As Double)
        Dim sAff As Single
        Dim MyBrush As System.Drawing.Drawing2D.LinearGradientBrush
        Dim tabX(6), tabY(6) As Single
        Dim iNbrPoint As Integer
        Dim xUL, xLR, yUL, yLR As Single

        iNbrPoint = 7
        ' lGauche mirrors every X coordinate to the left of the web.
        If (lGauche) Then
            sAff = -1
        Else
            sAff = 1
        End If
        tabX(0) = sAff * Tw / 2 : tabY(0) = Hw / 2 - Rc
        tabX(1) = sAff * (Tw / 2 + Rc) : tabY(1) = Hw / 2
        tabX(2) = sAff * (Tw / 2 + bRaid) : tabY(2) = Hw / 2
        tabX(3) = sAff * (Tw / 2 + bRaid) : tabY(3) = -Hw / 2
        tabX(4) = sAff * (Tw / 2 + Rc) : tabY(4) = -Hw / 2
        tabX(5) = sAff * (Tw / 2) : tabY(5) = -Hw / 2 + Rc
        ' The last point repeats the first to close the polygon passed to RemplirZone.
        tabX(6) = tabX(0) : tabY(6) = tabY(0)

        ' The gradient spans a box symmetric about the axis, so left and right stiffeners get the
        ' same shading.
        xUL = xEcran(LocalParAff, -Math.Abs(tabX(2)))
        xLR = xEcran(LocalParAff, Math.Abs(tabX(2)))
        yUL = yEcran(LocalParAff, -Math.Abs(tabY(1)))
        yLR = yEcran(LocalParAff, Math.Abs(tabY(1)))

        MyBrush = New System.Drawing.Drawing2D.LinearGradientBrush(New PointF(xUL, yUL), New PointF(xLR, yLR), Color.LightGray, Color.Yellow)
        RemplirZone(MyGr, MyBrush, tabX, tabY, iNbrPoint, LocalParAff, True)
        MyBrush.Dispose()

    End Sub
    Private Sub img_Ouverture_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles img_Ouverture.Paint

        DrawOuverture(e.Graphics, img_Ouverture.ClientRectangle.Width, img_Ouverture.ClientRectangle.Height)

    End Sub
    ''' <summary>
    ''' Draws the elevation detail of the selected opening: a strip of web between the flanges, the
    ''' hole, the vertical stiffeners and the horizontal plates, scaled to fit the box.
    ''' </summary>
    Private Sub DrawOuverture(ByVal MyGr As Graphics, ByVal sWI As Single, ByVal sHI As Single)
        If MyBeam.Ouvertures.Count = 0 Then Exit Sub

        Dim WidthOuv, HeightOuv, VarOuvExcent As Double
        Dim OuvBrush As System.Drawing.Drawing2D.LinearGradientBrush
        Dim PenAcier As Pen
        Dim tBeam, rCBeam, Hbeam As Double
        Dim XmaxMainBeam, XminMainBeam, YmaxMainBeam, YminMainBeam As Double
        Dim BrushRingL As System.Drawing.Brush
        Dim BrushRingC As System.Drawing.Brush
        Dim PenDash As Pen
        Dim BrushBeam As LinearGradientBrush
        Dim Hr As Double
        Dim RingFactor As Double

        PenAcier = New Pen(Color.Black)
        PenDash = New Pen(Color.Black)
        RingFactor = Math.Sqrt(2)

        WidthOuv = MyBeam.Ouvertures(iCellEnCours).Largeur
        HeightOuv = MyBeam.Ouvertures(iCellEnCours).Hauteur
        VarOuvExcent = MyBeam.Ouvertures(iCellEnCours).Excentrement(MyBeam.SectionSup.Ht / 2)

        tBeam = MyBeam.SectionSup.Tf
        rCBeam = MyBeam.SectionSup.Rc
        Hbeam = MyBeam.SectionSup.Ht

        PenDash.DashStyle = Drawing2D.DashStyle.Dash

        ' On dessine la fenetre ouverte
        XminMainBeam = -Math.Max(1.2 * (WidthOuv) / 2, WidthOuv / 2 * 1.2 + MyBeam.Ouvertures(iCellEnCours).Raidisseur.aVs)
        XmaxMainBeam = -XminMainBeam
        YminMainBeam = -MyBeam.SectionSup.Ht / 2
        YmaxMainBeam = MyBeam.SectionSup.Ht / 2
        ParAffOuv = GetParametresAffichage(XminMainBeam, YminMainBeam, XmaxMainBeam - XminMainBeam, YmaxMainBeam - YminMainBeam, sWI, sHI)

        BrushBeam = New LinearGradientBrush(New PointF(0, 0), New PointF(sWI, sHI), Color.DarkGray, ColorBeamSup.Couleur)

        AddRectanglePlein(MyGr, BrushBeam, PenAcier, XminMainBeam, YminMainBeam, XmaxMainBeam, YmaxMainBeam, ParAffOuv, True, False)

        ' On dessine la semelle sup
        AddLigne(MyGr, PenAcier, XminMainBeam, YmaxMainBeam, XmaxMainBeam, YmaxMainBeam, ParAffOuv)
        AddLigne(MyGr, PenAcier, XminMainBeam, YminMainBeam, XmaxMainBeam, YminMainBeam, ParAffOuv)

        AddLigne(MyGr, PenAcier, XminMainBeam, Hbeam / 2 - tBeam, XmaxMainBeam, Hbeam / 2 - tBeam, ParAffOuv)
        AddLigne(MyGr, PenAcier, XminMainBeam, -Hbeam / 2 + tBeam, XmaxMainBeam, -Hbeam / 2 + tBeam, ParAffOuv)

        ' Dashed lines show where the root radius ends below the top flange and above the bottom
        ' flange.
        AddLigne(MyGr, PenDash, XminMainBeam, Hbeam / 2 - tBeam - rCBeam, XmaxMainBeam, Hbeam / 2 - tBeam - rCBeam, ParAffOuv)
        AddLigne(MyGr, PenDash, XminMainBeam, -Hbeam / 2 + tBeam + rCBeam, XmaxMainBeam, -Hbeam / 2 + tBeam + rCBeam, ParAffOuv)

        OuvBrush = New LinearGradientBrush(New PointF(xEcran(ParAffOuv, -WidthOuv / 2), yEcran(ParAffOuv, -HeightOuv / 2)), New PointF(xEcran(ParAffOuv, WidthOuv / 2), yEcran(ParAffOuv, HeightOuv / 2)), Color.LightGray, Color.White)

        With MyBeam.Ouvertures(iCellEnCours)
            Select Case .Shape
                Case Cls_Ouverture.Enu_Shape.OUVERTURECIRCULAIRE
                    AddCerclePlein(MyGr, OuvBrush, 0, VarOuvExcent, .Diametre, ParAffOuv, True)

                Case Cls_Ouverture.Enu_Shape.OUVERTURERECTANGULAIRE
                    AddRectanglePleinRayon(MyGr, OuvBrush, PenAcier, -WidthOuv / 2, VarOuvExcent - HeightOuv / 2, WidthOuv / 2, VarOuvExcent + HeightOuv / 2, 0.0, ParAffOuv, True, True)

            End Select
        End With

        BrushRingC = New SolidBrush(Color.Yellow)
        BrushRingL = New SolidBrush(Color.LightGray)

        With MyBeam.Ouvertures(iCellEnCours)

            ' Gap from the hole edge to the outer face of the stiffener: tSl x (1 + sqrt 2), so
            ' tSl = 10 gives 24.14.
            Hr = .Raidisseur.tSl * (1 + RingFactor)

            ' A single-sided vertical stiffener is drawn light grey with dashed edges, and a
            ' double-sided one in yellow with solid edges; both span the clear web height.
            If .lRaidissageVertical Then
                If (.RaidissageLongi = Cls_Ouverture.Enu_RaidissageLongi.SingleSided) Then
                    AddRectanglePlein(MyGr, BrushRingL, PenDash, -WidthOuv / 2 - Hr, Hbeam / 2 - tBeam, -WidthOuv / 2 - Hr + .Raidisseur.tSl, -Hbeam / 2 + tBeam, ParAffOuv, True, True)
                    AddRectanglePlein(MyGr, BrushRingL, PenDash, WidthOuv / 2 + Hr, Hbeam / 2 - tBeam, WidthOuv / 2 + Hr - .Raidisseur.tSl, -Hbeam / 2 + tBeam, ParAffOuv, True, True)
                ElseIf (.RaidissageLongi = Cls_Ouverture.Enu_RaidissageLongi.DoubleSided) Then
                    AddRectanglePlein(MyGr, BrushRingC, PenAcier, -WidthOuv / 2 - Hr, Hbeam / 2 - tBeam, -WidthOuv / 2 - Hr + .Raidisseur.tSl, -Hbeam / 2 + tBeam, ParAffOuv, True, True)
                    AddRectanglePlein(MyGr, BrushRingC, PenAcier, WidthOuv / 2 + Hr, Hbeam / 2 - tBeam, WidthOuv / 2 + Hr - .Raidisseur.tSl, -Hbeam / 2 + tBeam, ParAffOuv, True, True)
                End If
            End If

            ' Horizontal plates run the hole width plus aVs on each side and lie Hr outside the
            ' hole, with their thickness tSl on the hole side.
            If (.RaidissageLongi <> Cls_Ouverture.Enu_RaidissageLongi.NonRaidie) Then
                AddRectanglePlein(MyGr, BrushRingC, PenAcier, -WidthOuv / 2 - .Raidisseur.aVs, VarOuvExcent + HeightOuv / 2 + Hr, WidthOuv / 2 + .Raidisseur.aVs, VarOuvExcent + HeightOuv / 2 + Hr - .Raidisseur.tSl, ParAffOuv, True, True)
                AddRectanglePlein(MyGr, BrushRingC, PenAcier, -WidthOuv / 2 - .Raidisseur.aVs, VarOuvExcent - HeightOuv / 2 - Hr, WidthOuv / 2 + .Raidisseur.aVs, VarOuvExcent - HeightOuv / 2 - Hr + .Raidisseur.tSl, ParAffOuv, True, True)
            End If

        End With

        PenAcier.Dispose()
        PenDash.Dispose()
        BrushBeam.Dispose()
        OuvBrush.Dispose()
        BrushRingC.Dispose()
        BrushRingL.Dispose()

    End Sub
    ''' <summary>
    ''' Radio buttons raise CheckedChanged on both the one turned off and the one turned on; because
    ''' this reads the final checked state, both calls write the same type.
    ''' </summary>
    Private Sub GestionCheckedChange(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles opt_NoRaidisseur.CheckedChanged, opt_RaidisseurSingle.CheckedChanged, opt_RaidisseurDouble.CheckedChanged

        If lBuild Then Exit Sub

        If opt_NoRaidisseur.Checked Then
            MyBeam.Ouvertures(iCellEnCours).RaidissageLongi = Cls_Ouverture.Enu_RaidissageLongi.NonRaidie
        ElseIf opt_RaidisseurDouble.Checked Then
            MyBeam.Ouvertures(iCellEnCours).RaidissageLongi = Cls_Ouverture.Enu_RaidissageLongi.DoubleSided
        ElseIf opt_RaidisseurSingle.Checked Then
            MyBeam.Ouvertures(iCellEnCours).RaidissageLongi = Cls_Ouverture.Enu_RaidissageLongi.SingleSided
        End If
        ' Here the vertical check box is enabled only for single-sided stiffening, and turning it
        ' off also clears the opening's vertical flag through chk_Transverse_CheckedChanged.
        MAJRaidissageVertical(MyBeam.Ouvertures(iCellEnCours).RaidissageLongi = Cls_Ouverture.Enu_RaidissageLongi.SingleSided)

        MAJ_Images()

    End Sub
    ''' <summary>
    ''' Loads the chosen opening into the controls: circular openings show only a message,
    ''' rectangular ones show the type, the vertical option and the three dimensions.
    ''' </summary>
    Private Sub AffichageOuvertureEnCours(ByVal iCell As Int32)
        Dim lBuildTempo As Boolean, lRaidi As Boolean

        ' Saves and restores lBuild, so a call made during the form set-up leaves the flag True
        ' for the caller.
        lBuildTempo = lBuild
        lBuild = True

        ' On teste si on a un raidisseur ou pas
        lRaidi = (MyBeam.Ouvertures(iCell).RaidissageLongi <> Cls_Ouverture.Enu_RaidissageLongi.NonRaidie)
        grp_Section.Text = RemplaceDollar(strStiffOpen, CStr(iCell + 1))

        Select Case MyBeam.Ouvertures(iCell).Shape
            Case Cls_Ouverture.Enu_Shape.OUVERTURECIRCULAIRE
                opt_RaidisseurDouble.Visible = False
                opt_RaidisseurSingle.Visible = False
                ' With lBuild set, checking "no stiffener" here does not change the opening's
                ' stored type.
                opt_NoRaidisseur.Checked = True
                chk_Transverse.Visible = False
                Pan_DimensionsRaid.Visible = False
                Pan_Message.Visible = True
                etq_Message.Text = strNoStiffeningCircular

            Case Cls_Ouverture.Enu_Shape.OUVERTURERECTANGULAIRE
                opt_RaidisseurDouble.Visible = True
                opt_RaidisseurSingle.Visible = True
                chk_Transverse.Visible = True
                Pan_DimensionsRaid.Visible = True
                Pan_Message.Visible = False

                Select Case MyBeam.Ouvertures(iCell).RaidissageLongi
                    Case Cls_Ouverture.Enu_RaidissageLongi.DoubleSided
                        opt_RaidisseurDouble.Checked = True
                    Case Cls_Ouverture.Enu_RaidissageLongi.NonRaidie
                        opt_NoRaidisseur.Checked = True
                    Case Cls_Ouverture.Enu_RaidissageLongi.SingleSided
                        opt_RaidisseurSingle.Checked = True
                End Select

                ' Unlike the radio handler, any stiffened type enables the vertical option here.
                MAJRaidissageVertical(lRaidi)

                ' chk_Transverse_CheckedChanged has no lBuild check, so this assignment also
                ' writes the flag back: the stored value for a stiffened opening, False otherwise.
                If lRaidi Then chk_Transverse.Checked = MyBeam.Ouvertures(iCell).lRaidissageVertical Else chk_Transverse.Checked = False

                ' The text boxes show the values in the current display unit; their TextChanged
                ' events are ignored while lBuild is True.
                txt_Largeur.Text = GetStringInUnit(MyBeam.Ouvertures(iCell).Raidisseur.bSl, Enu_TypeVariable.Dimension, 4, 3, False)
                txt_Epaisseur.Text = GetStringInUnit(MyBeam.Ouvertures(iCell).Raidisseur.tSl, Enu_TypeVariable.Dimension, 4, 3, False)
                txt_Ancrage.Text = GetStringInUnit(MyBeam.Ouvertures(iCell).Raidisseur.aVs, Enu_TypeVariable.Dimension, 4, 3, False)

        End Select

        lBuild = lBuildTempo

    End Sub
    ''' <summary>
    ''' Turning the option off also unchecks it, so an opening cannot keep a vertical flag the user
    ''' can no longer reach.
    ''' </summary>
    Private Sub MAJRaidissageVertical(ByVal lRaidiSingle As Boolean)

        chk_Transverse.Enabled = lRaidiSingle
        If Not (lRaidiSingle) Then chk_Transverse.Checked = False

    End Sub
    ''' <summary>
    ''' Writes the vertical flag into the selected opening and redraws; there is no lBuild check, so
    ''' this runs during loading too.
    ''' </summary>
    Private Sub chk_Transverse_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_Transverse.CheckedChanged
        MyBeam.Ouvertures(iCellEnCours).lRaidissageVertical = chk_Transverse.Checked
        MAJ_Images()
    End Sub
    ''' <summary>
    ''' Validates a dimension box, colours it by the result, and on success stores the value in the
    ''' selected opening in internal units.
    ''' </summary>
    Private Sub GestionChangeDimensions(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_Largeur.TextChanged, txt_Epaisseur.TextChanged, txt_Ancrage.TextChanged
        Dim NomChamp As String, lOK As Boolean, iErr As Int32
        Dim MinVar, ValRes, ValMin As Single

        If lBuild Then Exit Sub

        NomChamp = sender.name
        lOK = True

        ' Bounds are given in internal units and divided by the unit factor to compare with the
        ' text; with a factor of 0.001 the 0.005 thickness bound reads as 5.
        Select Case NomChamp
            Case txt_Ancrage.Name
                ValMin = 0 / kUnitLongueur(indUnitDimensions)
                lOK = False
            Case txt_Epaisseur.Name
                ValMin = 0.005 / kUnitLongueur(indUnitDimensions)
                MinVar = 0.05 / kUnitLongueur(indUnitDimensions)
            Case txt_Largeur.Name
                ValMin = 0.04 / kUnitLongueur(indUnitDimensions)
                MinVar = MyBeam.SectionSup.Bf / kUnitLongueur(indUnitDimensions)
        End Select

        iErr = ValideSaisieTextBox(sender, True, ValMin, lOK, MinVar, ValRes)

        ' A nonzero result means the text failed, so the stored value is kept and the drawings are
        ' not refreshed.
        If iErr Then
            sender.ForeColor = ColorError.Couleur
        Else
            sender.ForeColor = ColorOK.Couleur
            Select Case NomChamp
                Case txt_Ancrage.Name
                    ' Multiplying by the same factor undoes the display-unit conversion done for
                    ' the bounds.
                    MyBeam.Ouvertures(iCellEnCours).Raidisseur.aVs = ValRes * kUnitLongueur(indUnitDimensions)

                Case txt_Epaisseur.Name
                    MyBeam.Ouvertures(iCellEnCours).Raidisseur.tSl = ValRes * kUnitLongueur(indUnitDimensions)

                Case txt_Largeur.Name
                    MyBeam.Ouvertures(iCellEnCours).Raidisseur.bSl = ValRes * kUnitLongueur(indUnitDimensions)

            End Select
            MAJ_Images()
        End If

    End Sub

End Class
