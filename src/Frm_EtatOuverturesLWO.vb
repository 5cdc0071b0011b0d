Imports System.Drawing.Drawing2D

''' <summary>
''' Dialog that edits the stiffening of the current beam's openings. The user hovers and clicks
''' openings drawn in img_Main, and the floating panels under the drawing then show and change the
''' selection's settings on the local copy MyBeam. Only the OK button writes longitudinal and
''' vertical stiffening back to tabPoutres(iPoutreEnCours).
''' </summary>
Public Class Frm_EtatOuverturesLWO

#Region "Déclaration des variables"
    ''' <summary>
    ''' True while controls are being filled by code. The CheckedChanged, MAJPanRaid and mouse
    ''' hit-test handlers exit early while it is set, so programmatic changes are not written to the
    ''' openings.
    ''' </summary>
    Private lBuild As Boolean
    ''' <summary>
    ''' True when the dialog was opened from the wizard. It decides the OK button caption, whether
    ''' the previous button is shown and which iComWnd value is left on close.
    ''' </summary>
    Private lWizard As Boolean
    ''' <summary>
    ''' Separate Cls_Beam instance, filled from the current beam in InitialisationFenetre. All edits
    ''' go to its openings until TransfertSaisie copies them back by index.
    ''' </summary>
    Private MyBeam As New Cls_Beam("Local")
    ''' <summary>
    ''' Display mapping between beam coordinates and pixels. It is rebuilt on every paint by
    ''' DrawMain and reused by the hit test and the selection lines, so it holds whatever the last
    ''' paint computed.
    ''' </summary>
    Private MyParAff As strAffichage
    ''' <summary>
    ''' Index of the opening under the mouse, or -1 when none. The Prev copy lets MouseMove repaint
    ''' only when the hovered opening changes.
    ''' </summary>
    Private iCellMouseMove As Integer = -1
    Private iCellMouseMovePrev As Integer = -1
    ''' <summary>
    ''' Indices into MyBeam.Ouvertures of the selected openings, in click order. Item 0 is the
    ''' reference for shape checks, the identity test on Ctrl-click and the dimension boxes.
    ''' </summary>
    Private SelectedCells As New List(Of Integer)
    Private xSouris As Single
    Private ySouris As Single
    Private xReel As Single
    Private yReel As Single
    ''' <summary>
    ''' Fraction of the picture height given to the beam drawing. With img_Main 318 px high, the
    ''' beam occupies the top 190.8 px, leaving the lower part for the floating panels placed at
    ''' about 219 px.
    ''' </summary>
    Private Const SEPARATION As Double = 0.6
    ''' <summary>
    ''' Pixel margin kept between the floating panels and the right edge of grp_Main.
    ''' </summary>
    Private Const BORDURE As Single = 10
#End Region

#Region "Déclaration des constantes langue"
    Private strOK As String
    Private strNext As String
    Private strCancel As String
    Private strPrev As String
    Private strSingleSided As String
    Private strDoubleSided As String
    Private strNoStiffeningCircular As String
    Private strStiffeningNotPossible As String
    ''' <summary>
    ''' Vertical-stiffener tick saved when MAJPanRaid disables chk_Transverse, restored when the box
    ''' becomes enabled again.
    ''' </summary>
    Private lCheckPrevious As Boolean = False
    Private strStWarningLongi As String
    Private strStWarningLongiTrans As String
    ''' <summary>
    ''' Which dimension text box has focus; MAJ_Dessin uses it to pick the illustration.
    ''' </summary>
    Private SelectionEnCours As Enu_SelectionEnCours
#End Region

#Region "Load"
    ''' <summary>
    ''' Language texts must be loaded before InitialisationFenetre, because
    ''' RemplirComboRaidissageLongi fills the side combo from strSingleSided and strDoubleSided.
    ''' </summary>
    Private Sub Frm_EtatOuverturesLWO_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        GestionLangues()
        InitialisationFenetre()
    End Sub


    Private Sub GestionLangues()
        Dim MyString As cls_LinesOfFile
        Dim MyDic As Dictionary(Of String, String)

        ' Reads the "#FRMCELLULESLWO" block of the language file into key/value pairs.
        MyString = New cls_LinesOfFile(FileACB.Langue, "#FRMCELLULESLWO")
        MyDic = New Dictionary(Of String, String)
        MyString.CreationBloc(MyDic)

        ' A missing key throws at the first lookup that fails. The error is reported once, and
        ' every caption after that key keeps its designer text.
        Try
            Me.Text = MyDic("TITLE")
            cmd_Valider.Text = MyDic("OK")
            cmd_Annuler.Text = MyDic("CANCEL")
            cmd_Precedent.Text = "< " & MyDic("PREVIOUS")
            grp_Main.Text = ""
            grp_Raidissage.Text = MyDic("STIFFENING")
            etq_Annonce.Text = "Click on opening / Ctrl + click to select several"

            strOK = MyDic("OK")
            strNext = MyDic("NEXT") & " >"
            strPrev = "< " & MyDic("PREVIOUS")
            strCancel = MyDic("CANCEL")
            strSingleSided = MyDic("SINGLESIDEDST")
            strDoubleSided = MyDic("DOUBLESIDEDST")
            chk_Transverse.Text = MyDic("VERTICALST")
            grp_Message.Text = ""
            strNoStiffeningCircular = MyDic("WARNINGCIRC")
            strStiffeningNotPossible = MyDic("WARNINGRECT")
            grp_Dimensions.Text = MyDic("STDIM")
            etq_Largeur.Text = MyDic("STWIDTH")
            etq_Epaisseur.Text = MyDic("STTHICKNESS")
            etq_Ancrage.Text = MyDic("STANCHORAGEL")
            strStWarningLongi = MyDic("STWARNING2")
            strStWarningLongiTrans = MyDic("STWARNING1")
            grp_AcierRaid.Text = MyDic("GRADE")
            etq_Acier.Text = MyDic("GRWARNING")
            etq_Nuance.Text = MyDic("GRADE2")
        Catch ex As Exception
            GestionErreursACB(Me.Name, "GestionLangue", "Probleme dans la lecture des champs langue")
        End Try

        If iComWnd = Enu_Fenetre.Nulle Then
            cmd_Valider.Text = strOK
        Else
            cmd_Valider.Text = strNext
        End If
    End Sub

    Private Sub InitialisationFenetre()
        'Initialisations de bases
        lBuild = True
        Me.Icon = Frm_LorlaZo.Icon

        'En cas d'utilisation avec l'assistant qui ne passerait pas par le lanceur
        lWizard = iComWnd <> Enu_Fenetre.Nulle
        iComWnd = Enu_Fenetre.Annuler

        'En cas d'utilisation avec l'assistant qui ne passerait pas par le lanceur
        cmd_Precedent.Visible = lWizard 'Cached si non utilisé avec le wizard
        HelpProvider.HelpNamespace = FileACB.Help

        'Remise à zero pour eviter bugs
        SelectionEnCours = Enu_SelectionEnCours.Aucune
        grp_Raidissage.Visible = False
        grp_Message.Visible = False
        grp_Dimensions.Visible = False

        'Remplir les objets dynamiques
        RemplirComboRaidissageLongi()
        ' Sizes the panel to fit the combo plus a left margin equal to the checkbox offset: 230 +
        ' 36 + 15 = 281 px with the designer values. grp_Message gets the same width so both
        ' panels share one position.
        grp_Raidissage.Width = cmb_Longi.Width + cmb_Longi.Left + chk_Longi.Left
        grp_Message.Width = grp_Raidissage.Width

        'Transfert de la poutre en cours
        MyBeam.TransfertFrom(tabPoutres(iPoutreEnCours))
        RemplirListeAcier()
        ' With a DropDownList combo, setting Text selects the matching grade only if RingNuance is
        ' among the items just added.
        cmb_Nuance.Text = MyBeam.RingNuance

        etq_UnitLargeur.Text = tabUnitLongueur(indUnitDimensions)
        etq_UnitEpaisseur.Text = tabUnitLongueur(indUnitDimensions)
        etq_UnitAncrage.Text = tabUnitLongueur(indUnitDimensions)

        lBuild = False
    End Sub

    Private Sub RemplirListeAcier()
        cmb_Nuance.Items.Clear()
        ' One combo item per entry of Cls_Acier.ListeNuance, in array order.
        For i = 0 To Cls_Acier.ListeNuance.GetUpperBound(0)
            cmb_Nuance.Items.Add(Cls_Acier.ListeNuance(i))
        Next
    End Sub

    Private Sub RemplirComboRaidissageLongi()
        cmb_Longi.Items.Clear()
        cmb_Longi.Items.Add(strSingleSided)
        cmb_Longi.Items.Add(strDoubleSided)
        ' Index 0 is single-sided and 1 is double-sided. Every handler that maps the combo to
        ' Enu_RaidissageLongi relies on this order.
        cmb_Longi.SelectedIndex = 0
    End Sub
#End Region

#Region "Boutons"
    Private Sub cmd_Valider_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Valider.Click
        Dim lModif As Boolean

        'Valider toute la saisie
        If ValideSaisie() Then
            'Transfert de la saisie dans la poutre
            TransfertSaisie(lModif)
            'Passage à la poutre suivante
            If lModif Then
                tabPoutres(iPoutreEnCours).EstModifiee()
            End If

            'Ferme la fenetre en cas d'utilisateur
            If lWizard Then
                ' Tells the caller how the window ended: MaintienLateral in wizard mode, Nulle
                ' otherwise.
                iComWnd = Enu_Fenetre.MaintienLateral
            Else
                iComWnd = Enu_Fenetre.Nulle
            End If

            Me.Close()
        End If

    End Sub

    Private Sub cmd_Precedent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Precedent.Click

    End Sub

    Private Function ValideSaisie() As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Copies RaidissageLongi and lRaidissageVertical of each opening from MyBeam to the shared
    ''' beam, matching openings by index. Both lists must hold the same openings in the same order.
    ''' lModif turns True if any of the two values differed before the copy.
    ''' </summary>
    Private Sub TransfertSaisie(ByRef lModif As Boolean)
        lModif = False
        For iI As Integer = 0 To MyBeam.Ouvertures.Count - 1
            If tabPoutres(iPoutreEnCours).Ouvertures.Item(iI).RaidissageLongi <> MyBeam.Ouvertures.Item(iI).RaidissageLongi Then
                lModif = True
            End If
            tabPoutres(iPoutreEnCours).Ouvertures.Item(iI).RaidissageLongi = MyBeam.Ouvertures.Item(iI).RaidissageLongi

            If tabPoutres(iPoutreEnCours).Ouvertures.Item(iI).lRaidissageVertical <> MyBeam.Ouvertures.Item(iI).lRaidissageVertical Then
                lModif = True
            End If
            tabPoutres(iPoutreEnCours).Ouvertures.Item(iI).lRaidissageVertical = MyBeam.Ouvertures.Item(iI).lRaidissageVertical
        Next
    End Sub
#End Region

#Region "Routines de dessin"
    Private Sub img_Main_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles img_Main.Paint
        ' DrawMain must run first: it recomputes MyParAff, which GestionAffichageSelectedCells and
        ' the mouse hit test use.
        DrawMain(e.Graphics, img_Main.ClientRectangle.Width, img_Main.ClientRectangle.Height)
        GestionAffichageSelectedCells(e.Graphics, img_Main.ClientRectangle.Height)
    End Sub

    Public Sub DrawMain(ByVal MyGr As Graphics, ByVal sWI As Single, ByVal sHI As Single)
        Dim iIndice As Integer
        Dim MyFont As Font
        Dim MyPen As Pen
        Dim Ymin As Double
        Dim Ymax As Double
        Dim Xmin As Double
        Dim Xmax As Double

        'Récupération des valeurs enveloppes + création des dimensions
        MyFont = New Font("Arial", 8, FontStyle.Bold)
        MyBeam.ValeursEnveloppes(Xmin, Xmax, Ymin, Ymax, False)
        ' Fits the beam envelope into the full width and the top SEPARATION share of the height.
        MyParAff = GetParametresAffichage(Xmin, Ymin, Xmax - Xmin, Ymax - Ymin, sWI, SEPARATION * sHI)

        MyBeam.FilledDrawBasic(MyGr, sHI, sWI, MyParAff, False, True, True, False, False, False, True, 0.0!)

        'Tracer l'ouverture en cours
        If iCellMouseMove > -1 Then
            ' The hovered opening is drawn before the selected ones, so a selected opening keeps
            ' its selected look when hovered. Index + 1 is passed as the displayed opening number.
            DrawOuvertureSouris(MyGr, False, MyBeam.Ouvertures.Item(iCellMouseMove), iCellMouseMove + 1, MyBeam.RingEp, False, MyFont, MyParAff)
        End If

        'tracer les ouvertures selectionnés
        For iI As Integer = 0 To SelectedCells.Count - 1
            iIndice = SelectedCells.Item(iI)
            DrawOuvertureSouris(MyGr, False, MyBeam.Ouvertures.Item(iIndice), iIndice + 1, MyBeam.RingEp, True, MyFont, MyParAff)
        Next

        'le quadrillage par dessus
        MyPen = New Pen(Color.Black, 0.5!)
        ' The stiffening lines are drawn last so they stay visible over the opening highlights.
        MyBeam.DrawFilledRaidissage(MyGr, MyParAff, MyPen)
        MyFont.Dispose()
        MyPen.Dispose()
    End Sub

    ''' <summary>
    ''' Chooses which floating panel to show from the first selected opening, draws leader lines
    ''' from the selection to the panel, and moves the panels under the selection. A circular
    ''' opening shows the no-stiffening message. A rectangular one shows the stiffening panel only
    ''' if IsRaidissagePossible allows it.
    ''' </summary>
    Public Sub GestionAffichageSelectedCells(ByVal MyGr As Graphics, ByVal sHI As Single)
        Dim iIndice As Integer
        Dim iMinBoucle As Integer
        Dim MyPen As Pen
        Dim sX As Single
        Dim sY As Single
        Dim sYRaid As Single
        Dim sXMin As Single
        Dim iPosSup As Integer

        If SelectedCells.Count > 0 Then
            'Vérifier s'il s'agit d'une ouverture circulaire ou  carrée non selectable
            If MyBeam.Ouvertures(SelectedCells(0)).Shape = Cls_Ouverture.Enu_Shape.OUVERTURECIRCULAIRE Then
                grp_Message.Visible = True
                grp_Raidissage.Visible = False
                etq_Message.Text = strNoStiffeningCircular
            ElseIf MyBeam.Ouvertures(SelectedCells(0)).Shape = Cls_Ouverture.Enu_Shape.OUVERTURERECTANGULAIRE Then
                If IsRaidissagePossible(MyBeam, SelectedCells.Item(0)) Then
                    'Raidissage possible!
                    grp_Raidissage.Visible = True
                    grp_Message.Visible = False
                Else
                    'Raidissage impossible!
                    grp_Message.Visible = True
                    grp_Raidissage.Visible = False
                    etq_Message.Text = strStiffeningNotPossible
                End If
            End If
        Else
            'Mettre rien
            grp_Message.Visible = False
            grp_Raidissage.Visible = False
        End If

        MyPen = New Pen(Color.LightSlateGray, 1)

        If SelectedCells.Count > 0 Then
            iIndice = SelectedCells.Item(0)
            iMinBoucle = 1
            ' Finds the lowest and highest selected indices. Example: selection {7, 3, 5} gives
            ' iIndice 3 and iPosSup 7.
            For iI As Integer = iMinBoucle To SelectedCells.Count - 1
                iIndice = Math.Min(iIndice, SelectedCells.Item(iI))
            Next
            iPosSup = iIndice
            If SelectedCells.Count > 1 Then
                For iI As Integer = 0 To SelectedCells.Count - 1
                    iPosSup = Math.Max(iPosSup, SelectedCells.Item(iI))
                Next
            End If

            sX = xEcran(MyParAff, MyBeam.Ouvertures.Item(iIndice).xPos)
            sY = yEcran(MyParAff, 0)
            ' Vertical leader from the beam axis at the lowest-index opening down to the top of
            ' the panel.
            MyGr.DrawLine(MyPen, sX, sY, sX, grp_Raidissage.Top)

            ' For several openings, a horizontal line joins the lowest- and highest-index openings
            ' at a height derived from SEPARATION and ConstantesDessin3D.RAPPORTCADRE. Each other
            ' selected opening gets a vertical tick down to that line.
            If iPosSup > iIndice Then
                sYRaid = SEPARATION * sHI * (1 - (1 - ConstantesDessin3D.RAPPORTCADRE) / 2)
                sXMin = xEcran(MyParAff, MyBeam.Ouvertures.Item(iPosSup).xPos)
                MyGr.DrawLine(MyPen, sX, sYRaid, sXMin, sYRaid)
                For iI As Integer = 0 To SelectedCells.Count - 1
                    If SelectedCells.Item(iI) <> iIndice Then
                        sXMin = xEcran(MyParAff, MyBeam.Ouvertures.Item(SelectedCells.Item(iI)).xPos)
                        MyGr.DrawLine(MyPen, sXMin, sY, sXMin, sYRaid)
                    End If
                Next
            End If

            ' iPosSup is reused as the panel's left edge. The panel follows the leader x but is
            ' clamped inside grp_Main: with widths 987 and 281, any x above 987 - 281 - 10 = 696
            ' becomes 696.
            iPosSup = CInt(Math.Min(sX, grp_Main.Width - grp_Raidissage.Width - BORDURE))
            grp_Raidissage.Left = iPosSup
            grp_Message.Left = iPosSup
        End If

        MyPen.Dispose()
    End Sub

    ''' <summary>
    ''' Loads the controls from the selected openings. The boxes are ticked only when every selected
    ''' opening has the same longitudinal and vertical stiffening; a mixed selection shows both
    ''' unticked. lBuild is set meanwhile, so chk_Longi's handler does not write back. The dimension
    ''' boxes always show the first selected opening's stiffener.
    ''' </summary>
    Private Sub RemplirConditionRaidissageSelected()
        Dim iIndice As Integer
        Dim lOK = True
        Dim ValRaidLongi As Cls_Ouverture.Enu_RaidissageLongi
        Dim lRaidTrans As Boolean
        Dim MyOuverture As Cls_Ouverture

        'EtatRaid
        If SelectedCells.Count < 1 Then
            Exit Sub
        End If

        ValRaidLongi = MyBeam.Ouvertures(SelectedCells.Item(0)).RaidissageLongi
        lRaidTrans = MyBeam.Ouvertures(SelectedCells.Item(0)).lRaidissageVertical
        For iI As Integer = 1 To SelectedCells.Count - 1
            If MyBeam.Ouvertures(SelectedCells(iI)).RaidissageLongi <> ValRaidLongi Then
                lOK = False
            End If
            If MyBeam.Ouvertures(SelectedCells(iI)).lRaidissageVertical <> lRaidTrans Then
                lOK = False
            End If
        Next

        lBuild = True
        If lOK Then
            'Même raidissements
            Select Case ValRaidLongi
                Case Cls_Ouverture.Enu_RaidissageLongi.NonRaidie
                    chk_Longi.Checked = False
                Case Cls_Ouverture.Enu_RaidissageLongi.SingleSided
                    chk_Longi.Checked = True
                    cmb_Longi.SelectedIndex = 0
                Case Cls_Ouverture.Enu_RaidissageLongi.DoubleSided
                    chk_Longi.Checked = True
                    cmb_Longi.SelectedIndex = 1
            End Select

            chk_Transverse.Checked = lRaidTrans
        Else
            chk_Longi.Checked = False
            chk_Transverse.Checked = False
        End If
        lCheckPrevious = chk_Transverse.Checked

        'EtatDimRaid
        iIndice = SelectedCells.Item(0)
        grp_Dimensions.Visible = True
        MyOuverture = MyBeam.Ouvertures.Item(iIndice)
        txt_Largeur.Text = GetStringInUnit(MyOuverture.Raidisseur.bSl, Enu_TypeVariable.Dimension, 4, 3, False)
        txt_Epaisseur.Text = GetStringInUnit(MyOuverture.Raidisseur.tSl, Enu_TypeVariable.Dimension, 4, 3, False)
        txt_Ancrage.Text = GetStringInUnit(MyOuverture.Raidisseur.aVs, Enu_TypeVariable.Dimension, 4, 3, False)
        lBuild = False

        ' Called after lBuild is cleared, since both update routines depend on the final checkbox
        ' states and MAJPanRaid exits while lBuild is set.
        MAJPanRaid()
        MAJGrpRaidDim()
    End Sub

    Private Sub img_Main_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles img_Main.MouseMove

        xSouris = e.X
        ySouris = e.Y
        WhereIsTheMouse()

        ' Repaints only when the hovered opening changes, not on every mouse move.
        If iCellMouseMove <> iCellMouseMovePrev Then
            img_Main.Invalidate()
            iCellMouseMovePrev = iCellMouseMove
        End If

        If iCellMouseMove >= 0 Then
            img_Main.Cursor = Cursors.Hand
        Else
            img_Main.Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Converts the last mouse position to beam coordinates with the MyParAff of the last paint. It
    ''' keeps the first opening, in index order, whose hit test succeeds, or -1 when none does.
    ''' </summary>
    Private Sub WhereIsTheMouse()
        Dim iI As Integer
        Dim lOK As Boolean

        If lBuild Then
            Exit Sub
        End If

        xReel = xUnivers(MyParAff, xSouris)
        yReel = yUnivers(MyParAff, ySouris)
        iI = -1
        lOK = False

        Try
            While iI < MyBeam.Ouvertures.Count - 1 And lOK = False
                iI = iI + 1
                lOK = IsSurOuverture(iI, xReel, yReel)
            End While

            If lOK Then
                iCellMouseMove = iI
            Else
                iCellMouseMove = -1
            End If
        Catch Ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Hit test on a disc of diameter Diametre centred on the opening, whatever its shape. Example:
    ''' centre (1000, 300) and Diametre 400 give a limit of 40000. Point (1150, 300) gives 22500 and
    ''' is inside; (1250, 300) gives 62500 and is outside.
    ''' </summary>
    Private Function IsSurOuverture(ByVal Indice As Integer, ByVal xReel As Single, ByVal yReel As Single) As Boolean
        Dim sDistance As Double
        Dim lOK As Boolean

        sDistance = (xReel - MyBeam.Ouvertures.Item(Indice).xPos) ^ 2 + (yReel - MyBeam.Ouvertures.Item(Indice).yPos) ^ 2
        lOK = sDistance <= ((MyBeam.Ouvertures.Item(Indice).Diametre) ^ 2) / 4

        Return lOK
    End Function

    Private Sub img_Main_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles img_Main.MouseClick
        ' Ctrl+click toggles the hovered opening in the selection, adding it only if
        ' AreOuverturesIdentiques matches it with the first selected one. A plain click replaces
        ' the selection. A click on empty space clears it.
        If iCellMouseMove > -1 Then
            If My.Computer.Keyboard.CtrlKeyDown Then
                If SelectedCells.Contains(iCellMouseMove) Then
                    SelectedCells.Remove(iCellMouseMove)
                Else
                    'Vérification que les cellules soient identiques
                    If SelectedCells.Count = 0 OrElse AreOuverturesIdentiques(MyBeam, SelectedCells.Item(0), iCellMouseMove) Then
                        SelectedCells.Add(iCellMouseMove)
                    End If
                End If
                img_Main.Invalidate()
                RemplirConditionRaidissageSelected()
            Else
                ' A plain click on the only selected opening does nothing. With {2, 5} selected, a
                ' plain click on 5 leaves just {5}.
                If Not SelectedCells.Contains(iCellMouseMove) Or SelectedCells.Count > 1 Then
                    SelectedCells.Clear()
                    SelectedCells.Add(iCellMouseMove)
                    img_Main.Invalidate()
                    RemplirConditionRaidissageSelected()
                End If
            End If
        Else
            SelectedCells.Clear()
            img_Main.Invalidate()
            RemplirConditionRaidissageSelected()
        End If
    End Sub

    Private Sub cmb_Longi_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmb_Longi.Click
        ' Opening the side combo ticks the longitudinal box. If the box was unticked, its
        ' CheckedChanged handler then applies the current side to the selected openings.
        chk_Longi.Checked = True
        MAJ_Dessin()
    End Sub

    Private Sub chk_Longi_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chk_Longi.CheckedChanged
        Dim RaidVal As Cls_Ouverture.Enu_RaidissageLongi
        Dim iI As Integer

        If lBuild Then
            Exit Sub
        End If

        ' Maps the combo index to the enum (0 single-sided, 1 double-sided); unticking means
        ' NonRaidie. The value is applied to every selected opening.
        If chk_Longi.Checked Then
            Select Case cmb_Longi.SelectedIndex
                Case 0
                    RaidVal = Cls_Ouverture.Enu_RaidissageLongi.SingleSided
                Case 1
                    RaidVal = Cls_Ouverture.Enu_RaidissageLongi.DoubleSided
                Case Else
            End Select
        Else
            RaidVal = Cls_Ouverture.Enu_RaidissageLongi.NonRaidie
        End If

        For iI = 0 To SelectedCells.Count - 1
            MyBeam.Ouvertures(SelectedCells.Item(iI)).RaidissageLongi = RaidVal
        Next
        img_Main.Invalidate()
        MAJPanRaid()
        MAJGrpRaidDim()
    End Sub

    ''' <summary>
    ''' Vertical stiffeners are offered only with single-sided longitudinal stiffening. When the box
    ''' becomes disabled, its tick is saved in lCheckPrevious and cleared. When it is re-enabled,
    ''' the saved tick is put back. Example: single-sided with vertical ticked, then switch to
    ''' double-sided: vertical is saved as True and cleared; switching back restores it.
    ''' </summary>
    Private Sub MAJPanRaid()

        Dim lSaveEnabled As Boolean

        If lBuild Then
            Exit Sub
        End If
        lSaveEnabled = chk_Transverse.Enabled
        chk_Transverse.Enabled = chk_Longi.Checked And cmb_Longi.SelectedIndex = 0
        ' True only when the enabled state flipped in this call, so a restore happens once per
        ' re-enable.
        Dim lModif As Boolean = Not (lSaveEnabled = chk_Transverse.Enabled)

        If Not chk_Transverse.Enabled Then
            If lModif Then lCheckPrevious = chk_Transverse.Checked
            chk_Transverse.Checked = False
        End If

        If lModif And chk_Transverse.Enabled Then
            chk_Transverse.Checked = lCheckPrevious
        End If

    End Sub

    ''' <summary>
    ''' Picks the stiffener warning: one text when vertical stiffeners are ticked, another for
    ''' longitudinal only.
    ''' </summary>
    Private Sub MAJGrpRaidDim()
        Dim lTransChecked As Boolean

        lTransChecked = chk_Transverse.Checked

        If lTransChecked Then
            etq_WarningSt.Text = strStWarningLongiTrans
        Else
            etq_WarningSt.Text = strStWarningLongi
        End If
    End Sub

    ''' <summary>
    ''' Exits while lBuild is set. Unticks made by MAJPanRaid also write False to
    ''' lRaidissageVertical of every selected opening.
    ''' </summary>
    Private Sub chk_Transverse_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chk_Transverse.CheckedChanged
        Dim lTransChecked As Boolean
        Dim iI As Integer

        If lBuild Then
            Exit Sub
        End If

        lTransChecked = chk_Transverse.Checked
        For iI = 0 To SelectedCells.Count - 1
            MyBeam.Ouvertures(SelectedCells.Item(iI)).lRaidissageVertical = lTransChecked
        Next

        img_Main.Invalidate()
        MAJGrpRaidDim()
    End Sub

    Private Sub cmb_Longi_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmb_Longi.SelectedIndexChanged
        Dim iI As Integer
        Dim RaidValue As Cls_Ouverture.Enu_RaidissageLongi


        ' Same index-to-enum mapping as in chk_Longi_CheckedChanged, applied to all selected
        ' openings, followed by a refresh of the vertical box's availability.
        Select Case cmb_Longi.SelectedIndex
            Case 0
                RaidValue = Cls_Ouverture.Enu_RaidissageLongi.SingleSided
            Case 1
                RaidValue = Cls_Ouverture.Enu_RaidissageLongi.DoubleSided
        End Select

        For iI = 0 To SelectedCells.Count - 1
            MyBeam.Ouvertures(SelectedCells.Item(iI)).RaidissageLongi = RaidValue
        Next
        img_Main.Invalidate()
        MAJPanRaid()
    End Sub
#End Region

#Region "Routines affichage raidissage"
    ''' <summary>
    ''' Shows the width or thickness illustration matching the side choice and the focused box. The
    ''' keys are the ImageList1 names set in the designer. Focus on the anchorage box, or no focus,
    ''' leaves the current image unchanged.
    ''' </summary>
    Private Sub MAJ_Dessin()
        If cmb_Longi.SelectedIndex = 0 Then
            'Single sided stiffener illustration
            Select Case SelectionEnCours
                Case Enu_SelectionEnCours.Ancrage
                Case Enu_SelectionEnCours.Aucune
                Case Enu_SelectionEnCours.Epaisseur
                    'change image
                    img_Dimensions.Image = ImageList1.Images("SingleSided_T")
                Case Enu_SelectionEnCours.Largeur
                    'change image
                    img_Dimensions.Image = ImageList1.Images("SingleSided_L")
            End Select
        Else
            'Double sided stiffener illustration
            Select Case SelectionEnCours
                Case Enu_SelectionEnCours.Ancrage
                Case Enu_SelectionEnCours.Aucune
                Case Enu_SelectionEnCours.Epaisseur
                    'change image
                    img_Dimensions.Image = ImageList1.Images("DoubleSided_T")
                Case Enu_SelectionEnCours.Largeur
                    'change image
                    img_Dimensions.Image = ImageList1.Images("DoubleSided_L")
            End Select
        End If
    End Sub

    Private Sub EnterDimensions(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_Largeur.Enter, txt_Ancrage.Enter, txt_Epaisseur.Enter
        If lBuild Then
            Exit Sub
        End If

        ' The sender's name is read late-bound and compared with each box's name to tell the three
        ' shared Enter events apart.
        Dim obName As Object = sender.name
        If obName = txt_Ancrage.Name Then
            SelectionEnCours = Enu_SelectionEnCours.Ancrage
        ElseIf obName = txt_Largeur.Name Then
            SelectionEnCours = Enu_SelectionEnCours.Largeur
        ElseIf obName = txt_Epaisseur.Name Then
            SelectionEnCours = Enu_SelectionEnCours.Epaisseur
        Else
            'Aucune selection
        End If

        MAJ_Dessin()
    End Sub

    ''' <summary>
    ''' Leaving any dimension box resets the focus state; MAJ_Dessin then keeps the current
    ''' illustration.
    ''' </summary>
    Private Sub QuitteDimensions(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_Largeur.Leave, txt_Ancrage.Leave, txt_Epaisseur.Leave
        SelectionEnCours = Enu_SelectionEnCours.Aucune
        MAJ_Dessin()
    End Sub

    ''' <summary>
    ''' Which dimension box has focus; Aucune means none.
    ''' </summary>
    Private Enum Enu_SelectionEnCours
        Largeur
        Epaisseur
        Ancrage
        Aucune
    End Enum
#End Region

End Class
