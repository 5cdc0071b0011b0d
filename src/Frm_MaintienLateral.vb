Imports System.Drawing.Imaging
''' <summary>
''' Dialog that edits a working copy of the current beam's lateral restraint. The copy is drawn and
''' hit-tested in img_Main, and it is written back to tabPoutres(iPoutreEnCours) only when the user
''' validates.
''' </summary>
Public Class Frm_MaintienLateral

#Region "Declaration des variables"

    Private Const lDRAWRAIDISSAGE As Boolean = True

    ' couleurs des messages et du fond de la zone de sélection finale
    Private ColorError As Color = Color.Red
    Private ColorOK As Color = Color.Black
    Private ColorTextBox As Color
    Private ColorFinal As Color = Color.SlateBlue

    ' libelles des boutons
    Private strOK As String
    Private strNext As String
    Private strCancel As String
    Private strPrev As String

    ' Statut Wizard
    Private lWizard As Boolean

    ' variables des messages d'erreur de saisie
    Private strErrValeur As String
    Private strErrValNum As String
    Private strErrValHLim As String
    Private strErreurSaisie As String

    ''' <summary>
    ''' Working copy of the beam's restraint, filled by TransfertFrom in InitialisationFenetre.
    ''' Every edit in the dialog changes only this object. Cancel or Previous leave the beam's own
    ''' restraint as it was.
    ''' </summary>
    Private MaintienLocal As New Cls_MaintienLateral
    ''' <summary>
    ''' True while a section handle is being dragged. Mouse-down on a handle sets it, and mouse-up
    ''' clears it after writing xNew into xSections(iCompM). While it is true, painting draws the
    ''' dragged section at xNew and xCotations is not rebuilt.
    ''' </summary>
    Private lDropComp As Boolean = False

    'Variables déterminant une poignée que l'on dépose pour le changement d'abscisse du maintien.
    Private xSouris, ySouris As Single
    Private MyParAff As strAffichage
    Private xReel, yReel As Single
    ''' <summary>
    ''' xInitial is the grab point: a pixel x for a straight beam, or the polar abscissa after
    ''' CoordonneesPolaires for a curved one. xNew is the candidate abscissa shown during the drag.
    ''' </summary>
    Private xInitial, xNew, yInitial As Single

    Private Const FLOU As Single = 5

    ''' <summary>
    ''' Given in pixels. Dividing by MyParAff.CRed in DrawMaintien turns it into drawing units, so
    ''' symbols keep the same on-screen size at any zoom.
    ''' </summary>
    Private Const EPAFF As Single = 6 ' demi-épaisseur d'affichage de l'appui

    Private EpSymb As Double 'épaisseur de dessin d'un symbole de maintien
    ''' <summary>
    ''' Section under the mouse, or -1 if none, as set by WhereIsTheMouse. Drag, flange toggling and
    ''' the cursor choice all read it.
    ''' </summary>
    Private iCompM As Int16 'Indice du élément grappé ou déposé.
    ''' <summary>
    ''' Interior section whose middle handle is hovered, or -1. WhereIsTheMouse resets it on every
    ''' move. A handle at this index is drawn orange and gets the overall dimension to both
    ''' supports.
    ''' </summary>
    Private iPoigneeM As Int16  'Indice de la section maintenue déplacée (x et pas yF)
    ''' <summary>
    ''' Smallest gap a dragged section keeps to its neighbours. MAJ_ParametreRechercheSouris sets it
    ''' to 10 pixels in beam units, or as an angle for a curved beam.
    ''' </summary>
    Private MARGEMIN As Single

#Region "variables d'unites géométriques"
    Private Const MARGEECRAN As Single = 10
#End Region

#Region "Variables Section singuliere"
    ''' <summary>
    ''' lRegle rounds dragged positions to multiples of xRegle. For example, 2.347 becomes 2.35 with
    ''' the default step. On a curved beam InitialisationFenetre lowers the step to 0.0001 because
    ''' positions are then angles.
    ''' </summary>
    Private lRegle As Boolean = True
    Private xRegle As Single = 0.01
    ''' <summary>
    ''' lSingulier draws the beam's singular points and pulls a dragged section onto any point
    ''' within dAttraction. xPoints and nbPoints are refilled on every paint, so snapping uses the
    ''' points of the last drawing.
    ''' </summary>
    Private lSingulier As Boolean = True
    Private lAttraction As Boolean = False
    Private xPoints() As Double
    Private nbPoints As Integer
    Private dAttraction As Double
    ''' <summary>
    ''' Hit-test half-widths for WhereIsTheMouse, along the beam and across it. Both come from an
    ''' 11-pixel tolerance converted by the current scale.
    ''' </summary>
    Private SphereAttractX As Double
    Private SphereAttractY As Double
#End Region

#Region "Eléments de dessin"

    Private strDepLibre As String
    Private strDepMaintenu As String

    ''' <summary>
    ''' Built when the form is constructed, so the icon file must exist in RepACB.BimTemp before the
    ''' dialog is created.
    ''' </summary>
    Private MyCursor As New Cursor(RepACB.BimTemp & "\FrmMaintien_MoveH.ico")

#End Region

    ''' <summary>
    ''' Which part of a section the mouse is nearest to: the middle drag handle, the upper-flange
    ''' circle or the lower-flange circle.
    ''' </summary>
    Private Enum enu_PointSouris As Integer
        Poignee = 0
        Sup = 1
        Inf = 2
    End Enum

    ''' <summary>
    ''' Chooses the radius on which GetStringPolaire measures arc lengths. This form keeps it at
    ''' AxeNeutre, the beam's RayCourbe.
    ''' </summary>
    Private Enum Enu_CoordonneesPolaires As Integer
        Angle = 0
        AxeNeutre = 1
        SemelleSup = 2
        SemelleInf = 3
    End Enum
    ' Variables déterminant si la souris est sur un composant maintien
    Private PCompM As enu_PointSouris 'Indique la composante du maintien sur lequel la souris est

    'Variables déterminant les poignées
    Private yPoigSup(), yPoignee(), yPoigInf() As Single

#Region "COTATION"

#Region "variables d'affichage"
    Private Const lCotation As Boolean = True 'Statut de distinction grappage-cotation

#End Region
#Region "coordonnees"
    ''' <summary>
    ''' Positions of the editable spacing labels, one per editable spacing (nbSectMaintenues - 2
    ''' entries). DrawCotation rebuilds it. WhereIsTheMouse hit-tests it, and the spacing editor
    ''' uses it to place txt_Cotation.
    ''' </summary>
    Private xCotations() As Single
    ''' <summary>
    ''' Level of the spacing dimension line: a y below the beam for a straight beam, or a radius
    ''' inside the intrados for a curved one.
    ''' </summary>
    Private yCotation As Single

#End Region
    ''' <summary>
    ''' Height in pixels of one line of MyFontCotation, measured on each paint. It sizes the label
    ''' hit band and the text box offset.
    ''' </summary>
    Private EpCotation As Single
    ''' <summary>
    ''' Index of the spacing label under the mouse, or -1. In left-reference mode index k stands for
    ''' the spacing after section k, and in right-reference mode for the spacing after section k+1.
    ''' </summary>
    Private iCotation As Integer = -1

#Region "variables d'edition de cotation"
    ''' <summary>
    ''' True while txt_Cotation is shown for a spacing. Most actions first try to close it through
    ''' GestionSaisieCotation.
    ''' </summary>
    Private lEdit As Boolean = False
    ''' <summary>
    ''' Chooses which end of an edited spacing stays fixed. On the left, the section after the
    ''' spacing moves. On the right, the section before it moves. It also decides which spacing is
    ''' drawn as non-editable.
    ''' </summary>
    Private lReferenceG As Boolean = True
    ''' <summary>
    ''' xSaisie is the typed value in the display length unit. iSaisie is the validation result
    ''' computed on each text change and applied later by GestionSaisieCotation.
    ''' </summary>
    Private xSaisie As Single
    Private iSaisie As Integer
    ''' <summary>
    ''' Bounds of the edited spacing in internal length units. They are set when the editor opens
    ''' and converted to the display unit when the text is validated.
    ''' </summary>
    Private xSMin, xSMax As Double
    ''' <summary>
    ''' Minimum spacing kept between sections when spacings are edited. InitialisationFenetre sets
    ''' it to one thirtieth of the horizontal span, so a 6 m span gives 0.2 m.
    ''' </summary>
    Private dSpaceMini As Double
    ''' <summary>
    ''' Copy of iCotation taken when the editor opens, because iCotation follows the mouse and
    ''' changes while the box is open.
    ''' </summary>
    Private iEditCot As Integer

#End Region

#End Region

    ''' <summary>
    ''' For a curved beam xSections hold angles: lengths come from multiplying by RayCourbe, and
    ''' drawing uses polar coordinates. lSmartBeam chooses the characteristic height and flange
    ''' brush colours.
    ''' </summary>
    Private lCourbe, lSmartBeam As Boolean

    Private strMixteNonEtayee, strMixteEtayee As String
    Private strCurved As String
    Private strWarningCourbe As String
    ''' <summary>
    ''' Largest allowed spacing between discrete restraints on a curved beam, set in
    ''' InitialisationFenetre and checked by ValideSaisie.
    ''' </summary>
    Private SpacingMaxCourbe As Double

    Private MyPenContour As New Pen(Color.Black)
    ''' <summary>
    ''' MyBrushFond paints editable spacing labels in the text-box colour. MyBrushNoFond paints the
    ''' non-editable label in the picture colour so it does not look clickable.
    ''' </summary>
    Private MyBrushFond, MyBrushNoFond As Brush
    ''' <summary>
    ''' Thick pen for the spacing currently being edited.
    ''' </summary>
    Private MyPenGrasCot As New Pen(ColorCotation.Couleur, 2)
    ''' <summary>
    ''' Chooses outline drawing (TraceDrawBasic) or filled drawing (FilledDrawBasic) of the beam.
    ''' </summary>
    Private lTrace As Boolean = False

    Private strUpperF, strLowerF, strBothF As String

    Private TypePolaire As Enu_CoordonneesPolaires = Enu_CoordonneesPolaires.AxeNeutre

#End Region

    ''' <summary>
    ''' The language strings must be loaded first, because InitialisationFenetre builds the warning
    ''' text from strMixteEtayee, strCurved and the others.
    ''' </summary>
    Private Sub Frm_MaintienLateral_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        GestionLangue()
        InitialisationFenetre()

    End Sub

    ''' <summary>
    ''' Reads the #FRMMAINTIENLATERAL block of the language file into a dictionary. A missing key
    ''' throws inside the Try, so labels after it keep their designer text and the error is
    ''' reported. It must run before InitialisationFenetre resets iComWnd.
    ''' </summary>
    Public Sub GestionLangue()

        Dim MyLangBlock As New cls_LinesOfFile(FileACB.Langue, "#FRMMAINTIENLATERAL")
        Dim dic As New Dictionary(Of String, String)
        MyLangBlock.CreationBloc(dic)

        Try
            'Titre de la fenetre
            Me.Text = dic("TITLE")
            'Boutons
            cmd_Valider.Text = dic("OK")
            cmd_Annuler.Text = dic("CANCEL")
            cmd_Precedent.Text = "< " & dic("PREVIOUS")
            'frames
            cmd_Ajouter.Text = dic("AJOUTER")
            cmd_Supprimer.Text = dic("SUPPRIMER")
            opt_MaintienContinu.Text = dic("CONTINU")
            opt_Maintiens.Text = dic("DISCONTINU")

            chk_PtsSinguliers.Text = dic("SINGULIER")
            chk_Regle.Text = dic("REGLE")
            Btn_Attraction.Text = dic("ATTRACTION")
            Btn_ReferenceG.Text = dic("LEFTREFERENCE")
            btn_ReferenceD.Text = dic("RIGHTREFERENCE")

            btn_PoutrePleine.Text = ""
            Btn_PoutreTrace.Text = ""

            'Messages terminaux

            strDepMaintenu = dic("DEPMAINTENU")
            strDepLibre = dic("DEPLIBRE")

            strBothF = dic("BOTHF")
            strUpperF = dic("UPPERF")
            strLowerF = dic("LOWERF")

            strMixteEtayee = dic("WARNCOMPPROPP")
            strMixteNonEtayee = dic("WARNCOMPUNPROPP")
            strCurved = dic("WARNCURVED")
            strWarningCourbe = dic("WARNMAXCURVED")

            'Autres
            strOK = dic("OK")
            strNext = dic("NEXT") & " >"
            strPrev = "< " & dic("PREVIOUS")
            strCancel = dic("CANCEL")

        Catch

            GestionErreursACB(Me.Name, "GestionLangue", "Probleme dans la lecture des champs langue")

        End Try

        ' iComWnd still holds the caller's value here. Nulle means the dialog was opened alone and
        ' its button reads OK; any other value means a wizard step and the button reads Next.
        If iComWnd = Enu_Fenetre.Nulle Then
            Me.cmd_Valider.Text = strOK
        Else
            Me.cmd_Valider.Text = Me.strNext
        End If
        dic.Clear()
    End Sub

    ''' <summary>
    ''' Loads the beam's restraint into MaintienLocal and sets up the controls, warnings, edit
    ''' limits and handle arrays from the current beam tabPoutres(iPoutreEnCours).
    ''' </summary>
    Public Sub InitialisationFenetre()

        Me.Icon = Frm_LorlaZo.Icon
        ' Wizard mode is read before the next line overwrites iComWnd.
        lWizard = (iComWnd <> Enu_Fenetre.Nulle)

        ' Closing the window any other way than Valider or Previous leaves iComWnd at Annuler, so
        ' the caller sees a cancel.
        iComWnd = Enu_Fenetre.Annuler 'réinitialisation automatique pour éviter les clandestins !
        Me.cmd_Precedent.Visible = lWizard

        Me.grp_Main.Text = ""

        Me.txt_Cotation.Visible = False
        ' The text box colour is captured before it is used for the background brush of editable
        ' labels.
        ColorTextBox = Me.txt_Cotation.BackColor

        MyBrushFond = New SolidBrush(ColorTextBox)
        MyBrushNoFond = New SolidBrush(Me.img_Main.BackColor)

        iPoigneeM = -1

        Me.HelpProvider.HelpNamespace = FileACB.Help

        lCourbe = (tabPoutres(iPoutreEnCours).Type = Cls_Beam.Enu_TypeBeam.PoutreCourbe)
        If lCourbe Then
            ' A finer grid step for curved beams, where dragged positions are angles in radians
            ' and a 0.01 step would be too coarse.
            xRegle = 0.0001
        End If

        Me.etq_Warning.ForeColor = ColorFinal
        Select Case tabPoutres(iPoutreEnCours).Type
            Case Cls_Beam.Enu_TypeBeam.PoutreMixte, Cls_Beam.Enu_TypeBeam.LWOMixte
                If tabPoutres(iPoutreEnCours).Dalle.lEtaiement Then
                    Me.etq_Warning.Text = strMixteEtayee
                Else
                    Me.etq_Warning.Text = strMixteNonEtayee
                End If
            Case Cls_Beam.Enu_TypeBeam.PoutreCourbe
                ' The limit is RatioLTBCourbe times eight times the radius. For example, a ratio
                ' of 0.1 on a 20 m radius gives 16 m. The warning label shows it with three
                ' decimals.
                SpacingMaxCourbe = (LimitesACB.RatioLTBCourbe * 8 * tabPoutres(iPoutreEnCours).RayCourbe)
                Me.etq_Warning.Text = strCurved & " " & GetStringInUnit(SpacingMaxCourbe, Enu_TypeVariable.Longueur, , 3)
            Case Else
                Me.etq_Warning.Text = ""
        End Select

        ' Example: a 9 m horizontal span gives a minimum spacing of 0.3 m for edited spacings.
        dSpaceMini = tabPoutres(iPoutreEnCours).PorteeH / 30


        Me.Btn_ReferenceG.Checked = lReferenceG
        Me.btn_ReferenceD.Checked = Not lReferenceG

        lSmartBeam = (tabPoutres(iPoutreEnCours).Decoupe = Cls_Beam.Enu_TypeDecoupe.SmartBeam Or tabPoutres(iPoutreEnCours).Decoupe = Cls_Beam.Enu_TypeDecoupe.IsolatedWebOpening)

        ' Copies the beam's restraint into the working object, so later edits never touch the beam
        ' until TransfertSaisie.
        MaintienLocal.TransfertFrom(tabPoutres(iPoutreEnCours).MaintienLateral)

        'Réinitialisation de la fenetre et des boutons radio
        If MaintienLocal.lContinu Then
            Me.opt_MaintienContinu.Checked = True
        Else
            Me.opt_Maintiens.Checked = True
        End If


        Me.img_Main.BorderStyle = BorderStyle.FixedSingle
        Me.cmd_Supprimer.Enabled = Not MaintienLocal.lContinu
        Me.cmd_Ajouter.Enabled = Not MaintienLocal.lContinu
        Me.lDropComp = False

        Me.chk_PtsSinguliers.Checked = lSingulier
        Me.chk_Regle.Checked = lRegle

        ' Add stays available below NBMAXMAINTIENS sections. Remove needs more than two, because
        ' the two end sections are always kept.
        Me.cmd_Ajouter.Enabled = (MaintienLocal.nbSectMaintenues < NBMAXMAINTIENS)
        Me.cmd_Supprimer.Enabled = (MaintienLocal.nbSectMaintenues > 2)

        ' The toolbar attraction button and chk_PtsSinguliers both reflect and toggle the same
        ' lSingulier flag.
        Me.Btn_Attraction.Checked = lSingulier
        Me.btn_PoutrePleine.Checked = Not lTrace
        Me.Btn_PoutreTrace.Checked = lTrace

        ' Resizes the handle ordinate arrays to the loaded section count. This must follow
        ' TransfertFrom, otherwise WhereIsTheMouse would index arrays of the wrong size.
        ReInitPoignees()

        PrepareErreurTextBox(Me.err_Cotation, Me.txt_Cotation, False)

        ' For a curved beam the spacing-limit warning only matters for discrete restraints, so it
        ' is hidden in continuous mode.
        If lCourbe Then Me.etq_Warning.Visible = Not MaintienLocal.lContinu

    End Sub

    ''' <summary>
    ''' Releases the GDI objects created with the form and leaves MaintienLocal unsaved.
    ''' </summary>
    Private Sub cmd_Annuler_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmd_Annuler.Click

        MyPenContour.Dispose()
        MyBrushFond.Dispose()
        MyBrushNoFond.Dispose()
        MyPenGrasCot.Dispose()

        iComWnd = Enu_Fenetre.Annuler
        Me.Close()

    End Sub

    ''' <summary>
    ''' Closes only when ValideSaisie passes. Otherwise the form stays open and keeps its pens and
    ''' brushes for repainting, which is why they are disposed only on the closing path.
    ''' </summary>
    Private Sub cmd_Valider_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmd_Valider.Click

        If ValideSaisie() Then
            TransfertSaisie()

            If lWizard Then
                ' Chargement tells the wizard to move on; Nulle tells a standalone caller the
                ' dialog was confirmed.
                iComWnd = Enu_Fenetre.Chargement
            Else
                iComWnd = Enu_Fenetre.Nulle
            End If

            MyPenContour.Dispose()
            MyBrushFond.Dispose()
            MyBrushNoFond.Dispose()
            MyPenGrasCot.Dispose()

            Me.Close()
        End If


    End Sub

    ''' <summary>
    ''' Copies MaintienLocal back into the beam. Modif is set by TransfertFrom, and the beam is
    ''' flagged as changed only when something actually differs.
    ''' </summary>
    Private Sub TransfertSaisie()

        Dim Modif As Boolean = False
        tabPoutres(iPoutreEnCours).MaintienLateral.TransfertFrom(MaintienLocal, Modif)

        If Modif Then tabPoutres(iPoutreEnCours).EstModifiee()

    End Sub

    ''' <summary>
    ''' Only curved beams with discrete restraints are checked. Each spacing is its angle difference
    ''' times RayCourbe, compared with SpacingMaxCourbe plus a tolerance of one thousandth of the
    ''' developed length.
    ''' </summary>
    Private Function ValideSaisie() As Boolean
        Dim lValide As Boolean = True

        If lCourbe And Not MaintienLocal.lContinu Then
            Dim dSpacingMax As Double
            Dim i As Integer
            Dim lValideSpacing As Boolean = True
            Dim Spacing As Double

            dSpacingMax = tabPoutres(iPoutreEnCours).LongueurDeveloppee / 1000

            i = 0
            ' Stops at the first spacing that is too long. Example: R = 20, angles 0.1 and 0.5
            ' give 8; with a limit of 7.5 and a developed length of 20 (tolerance 0.02),
            ' validation fails and the warning is shown once.
            Do While lValideSpacing And i < MaintienLocal.nbSectMaintenues - 1
                Spacing = System.Math.Abs(MaintienLocal.xSections(i + 1) - MaintienLocal.xSections(i)) * tabPoutres(iPoutreEnCours).RayCourbe
                If Spacing > SpacingMaxCourbe + dSpacingMax Then
                    lValideSpacing = False
                End If
                i = i + 1
            Loop
            If Not lValideSpacing Then
                lValide = False
                UserWarning(RemplaceDollar(strWarningCourbe, GetStringInUnit(SpacingMaxCourbe, Enu_TypeVariable.Longueur, , 3)))
            End If
        End If

        Return lValide

    End Function

    ''' <summary>
    ''' Goes back to the slab step for composite beams and to the cut step otherwise, without saving
    ''' MaintienLocal.
    ''' </summary>
    Private Sub cmd_Precedent_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmd_Precedent.Click
        MyPenContour.Dispose()
        MyBrushFond.Dispose()
        MyBrushNoFond.Dispose()
        MyPenGrasCot.Dispose()

        If tabPoutres(iPoutreEnCours).Type = Cls_Beam.Enu_TypeBeam.PoutreMixte Then
            iComWnd = Enu_Fenetre.Dalle
        Else
            iComWnd = Enu_Fenetre.Decoupe
        End If
        Me.Close()
    End Sub

    ''' <summary>
    ''' The same guard opens the reference and restraint-mode handlers. A pending edit is applied
    ''' first; when it succeeds GestionSaisieCotation clears lEdit, so the action goes ahead unless
    ''' the open text box holds an invalid value.
    ''' </summary>
    Private Sub Btn_Attraction_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Attraction.Click

        If lEdit Then
            GestionSaisieCotation(False)
        End If

        If (lEdit And iSaisie = Enu_ValidationValeur.Succes) Or Not lEdit Then
            lSingulier = Not lSingulier
            Me.Btn_Attraction.Checked = lSingulier
            Me.img_Main.Invalidate()
        End If

    End Sub

    ''' <summary>
    ''' Switches to filled drawing; the two toolbar buttons act as a pair of exclusive options.
    ''' </summary>
    Private Sub btn_PoutrePleine_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_PoutrePleine.Click

        lTrace = False

        Me.btn_PoutrePleine.Checked = Not lTrace
        Me.Btn_PoutreTrace.Checked = lTrace

        Me.img_Main.Invalidate()

    End Sub

    Private Sub Btn_PoutreTrace_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_PoutreTrace.Click

        lTrace = True

        Me.btn_PoutrePleine.Checked = Not lTrace
        Me.Btn_PoutreTrace.Checked = lTrace

        Me.img_Main.Invalidate()

    End Sub

    ''' <summary>
    ''' Both radio buttons raise CheckedChanged on a switch. Each call reads opt_MaintienContinu
    ''' directly, so both calls set the same state.
    ''' </summary>
    Private Sub ChangeMaitien(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles opt_Maintiens.CheckedChanged, opt_MaintienContinu.CheckedChanged

        If lEdit Then
            GestionSaisieCotation(False)
        End If

        If (lEdit And iSaisie = Enu_ValidationValeur.Succes) Or Not lEdit Then

            MaintienLocal.lContinu = Me.opt_MaintienContinu.Checked
            Me.cmd_Supprimer.Enabled = Not MaintienLocal.lContinu
            Me.cmd_Ajouter.Enabled = Not MaintienLocal.lContinu
            Me.img_Main.Invalidate()

            If lCourbe Then Me.etq_Warning.Visible = Not MaintienLocal.lContinu

        End If

    End Sub

    ''' <summary>
    ''' All drawing comes from MaintienLocal and the current beam on each repaint, so any handler
    ''' that changes state only needs to invalidate img_Main.
    ''' </summary>
    Private Sub DessinePoutreMaintenue(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles img_Main.Paint

        DrawMaintien(e.Graphics, Me.img_Main, MaintienLocal, tabPoutres(iPoutreEnCours))

    End Sub

    Private Sub chk_PtsSinguliers_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_PtsSinguliers.CheckedChanged
        lSingulier = chk_PtsSinguliers.Checked
        Me.img_Main.Invalidate()
    End Sub

    ''' <summary>
    ''' No repaint is needed, because the grid only affects positions computed while dragging.
    ''' </summary>
    Private Sub chk_Regle_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_Regle.CheckedChanged
        lRegle = chk_Regle.Checked
    End Sub

    ''' <summary>
    ''' Shared by both reference buttons; the sender's name decides which end becomes the reference.
    ''' </summary>
    Private Sub GestionClickBtnReference(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_ReferenceG.Click, btn_ReferenceD.Click

        If lEdit Then
            GestionSaisieCotation(False)
        End If

        If (lEdit And iSaisie = Enu_ValidationValeur.Succes) Or Not lEdit Then

            lReferenceG = (sender.name = Me.Btn_ReferenceG.Name)

            Me.Btn_ReferenceG.Checked = lReferenceG
            Me.btn_ReferenceD.Checked = Not lReferenceG
            Me.img_Main.Invalidate()

        End If

    End Sub

    ''' <summary>
    ''' A click on the form outside the picture forces the editor closed. Errors are not shown, and
    ''' an invalid typed value is dropped without being applied.
    ''' </summary>
    Private Sub Frm_MaintienLateral_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        If lEdit Then
            GestionSaisieCotation(True)
            Me.img_Main.Invalidate()
        End If
    End Sub

#Region "FONCTIONS DE GESTION DU DESSIN DE LA SECTION"

    ''' <summary>
    ''' Fits the beam into the picture. The beam envelope is extended by DimCarac above and below to
    ''' leave room for the dimension lines and the legend. DimCarac is also returned to DrawCotation
    ''' to place yCotation.
    ''' </summary>
    Private Sub MAJ_ParametresAffichage(ByVal sWi As Single, ByVal sHi As Single, ByRef DimCarac As Single)
        '
        'Objectif: mettre à jour les paramètres d'affichage.
        '

        Dim xMax, xMin, yMax, yMin As Single 'Les coordonnées extrêmes de la poutre
        With tabPoutres(iPoutreEnCours)
            .ValeursEnveloppes(xMin, xMax, yMin, yMax, False)
            If lSmartBeam Then
                DimCarac = .SectionSup.Ht
            Else
                DimCarac = Math.Min(.HauteurOri, .HauteurExt)
            End If
            yMin = yMin - DimCarac
            yMax = yMax + DimCarac
        End With
        MyParAff = GetParametresAffichage(xMin, yMin, xMax - xMin, yMax - yMin, sWi, sHi)
        ' The scale may have changed, so the pixel tolerances are converted again.
        MAJ_ParametreRechercheSouris(tabPoutres(iPoutreEnCours))
    End Sub

    ''' <summary>
    ''' Turns pixel tolerances into beam units by dividing by CRed, which is in pixels per unit as
    ''' in NouvelleXSection. On a curved beam the x tolerances are divided again by the radius to
    ''' become angles. Example: CRed 50 and radius 10 give MARGEMIN 0.02 rad.
    ''' </summary>
    Private Sub MAJ_ParametreRechercheSouris(ByRef MyBeam As Cls_Beam)

        Dim FacteurCRed As Double = 20

        If lCourbe Then
            MARGEMIN = 10 / MyParAff.CRed / MyBeam.RayCourbe
            SphereAttractX = 11 / MyParAff.CRed / MyBeam.RayCourbe
            SphereAttractY = 11 / MyParAff.CRed
            dAttraction = SphereAttractX / 2
        Else
            MARGEMIN = 10 / MyParAff.CRed
            SphereAttractX = 11 / MyParAff.CRed
            SphereAttractY = 11 / MyParAff.CRed
            dAttraction = 10 / MyParAff.CRed
        End If

    End Sub

    ''' <summary>
    ''' Draws a strip EpSymb thick inside each flange over the whole span, filled with the given
    ''' brushes, then the supports. The geometry depends on the beam type: straight frame, sloped
    ''' quadrilaterals, two halves meeting at mid-span for double slope, or concentric arcs for curved.
    ''' </summary>
    Private Sub DrawMaintienSemelle(ByRef MyGr As Graphics, ByRef MyBeam As Cls_Beam, ByRef ParAff As strAffichage, ByVal MyBrushSup As Brush, ByVal MyBrushInf As Brush, ByVal EpSymb As Single)

        Select Case MyBeam.Type

            Case Cls_Beam.Enu_TypeBeam.HauteurConstante, Cls_Beam.Enu_TypeBeam.LWOAcier, Cls_Beam.Enu_TypeBeam.PoutreMixte, Cls_Beam.Enu_TypeBeam.LWOMixte
                'Cadre de tracé 
                AddRectanglePlein(MyGr, MyBrushInf, MyPenContour, 0, MyBeam.SectionInf.Tf, MyBeam.PorteeH, MyBeam.SectionInf.Tf - EpSymb, ParAff, Not lTrace)
                ' Upper strip, lying just below the top flange thickness at both ends.
                AddRectanglePlein(MyGr, MyBrushSup, MyPenContour, 0, MyBeam.HauteurOri - MyBeam.SectionSup.Tf, MyBeam.PorteeH, MyBeam.HauteurExt - MyBeam.SectionSup.Tf + EpSymb, ParAff, Not lTrace)

                MyBeam.DrawSupport(MyGr, ParAff, 0, -EpSymb + MyBeam.SectionInf.Tf, MyBeam.PorteeH, -EpSymb + MyBeam.SectionInf.Tf)

            Case Cls_Beam.Enu_TypeBeam.HauteurVariableMonoPente

                AddQuadrilaterePlein(MyGr, MyBrushInf, 0, MyBeam.SectionInf.Tf, 0, MyBeam.SectionInf.Tf - EpSymb, MyBeam.PorteeH, MyBeam.Pente * MyBeam.PorteeH + MyBeam.HMembInfOri - MyBeam.HMembInfExt + MyBeam.SectionInf.Tf - EpSymb, MyBeam.PorteeH, MyBeam.Pente * MyBeam.PorteeH + MyBeam.HMembInfOri - MyBeam.HMembInfExt + MyBeam.SectionInf.Tf, ParAff)
                AddQuadrilaterePlein(MyGr, MyBrushSup, 0, MyBeam.HauteurOri - MyBeam.SectionSup.Tf, 0, MyBeam.HauteurOri - MyBeam.SectionSup.Tf + EpSymb, MyBeam.PorteeH, MyBeam.Pente * MyBeam.PorteeH + MyBeam.HMembInfOri + MyBeam.HauteurExt - MyBeam.HMembInfExt - MyBeam.SectionSup.Tf + EpSymb, MyBeam.PorteeH, MyBeam.Pente * MyBeam.PorteeH + MyBeam.HMembInfOri + MyBeam.HauteurExt - MyBeam.HMembInfExt - MyBeam.SectionSup.Tf, ParAff)

                MyBeam.DrawSupport(MyGr, ParAff, 0, -EpSymb + MyBeam.SectionInf.Tf, MyBeam.PorteeH, MyBeam.YFibreInferieure(MyBeam.PorteeH) + MyBeam.SectionInf.Tf - EpSymb)
            Case Cls_Beam.Enu_TypeBeam.HauteurVariableBiPente

                AddQuadrilaterePlein(MyGr, MyBrushInf, 0, MyBeam.SectionInf.Tf, 0, MyBeam.SectionInf.Tf - EpSymb, MyBeam.PorteeH / 2, MyBeam.Pente * MyBeam.PorteeH / 2 + MyBeam.HMembInfOri - MyBeam.HMembInfExt + MyBeam.SectionInf.Tf - EpSymb, MyBeam.PorteeH / 2, MyBeam.Pente * MyBeam.PorteeH / 2 + MyBeam.HMembInfOri - MyBeam.HMembInfExt + MyBeam.SectionInf.Tf, ParAff)
                AddQuadrilaterePlein(MyGr, MyBrushSup, 0, MyBeam.HauteurOri - MyBeam.SectionSup.Tf, 0, MyBeam.HauteurOri - MyBeam.SectionSup.Tf + EpSymb, MyBeam.PorteeH / 2, MyBeam.Pente * MyBeam.PorteeH / 2 + MyBeam.HMembInfOri + MyBeam.HauteurExt - MyBeam.HMembInfExt - MyBeam.SectionSup.Tf + EpSymb, MyBeam.PorteeH / 2, MyBeam.Pente * MyBeam.PorteeH / 2 + MyBeam.HMembInfOri + MyBeam.HauteurExt - MyBeam.HMembInfExt - MyBeam.SectionSup.Tf, ParAff)

                AddQuadrilaterePlein(MyGr, MyBrushInf, MyBeam.PorteeH, MyBeam.SectionInf.Tf, MyBeam.PorteeH, MyBeam.SectionInf.Tf - EpSymb, MyBeam.PorteeH / 2, MyBeam.Pente * MyBeam.PorteeH / 2 + MyBeam.HMembInfOri - MyBeam.HMembInfExt + MyBeam.SectionInf.Tf - EpSymb, MyBeam.PorteeH / 2, MyBeam.Pente * MyBeam.PorteeH / 2 + MyBeam.HMembInfOri - MyBeam.HMembInfExt + MyBeam.SectionInf.Tf, ParAff)
                AddQuadrilaterePlein(MyGr, MyBrushSup, MyBeam.PorteeH, MyBeam.HauteurOri - MyBeam.SectionSup.Tf, MyBeam.PorteeH, MyBeam.HauteurOri - MyBeam.SectionSup.Tf + EpSymb, MyBeam.PorteeH / 2, MyBeam.Pente * MyBeam.PorteeH / 2 + MyBeam.HMembInfOri + MyBeam.HauteurExt - MyBeam.HMembInfExt - MyBeam.SectionSup.Tf + EpSymb, MyBeam.PorteeH / 2, MyBeam.Pente * MyBeam.PorteeH / 2 + MyBeam.HMembInfOri + MyBeam.HauteurExt - MyBeam.HMembInfExt - MyBeam.SectionSup.Tf, ParAff)

                MyBeam.DrawSupport(MyGr, ParAff, 0, -EpSymb + MyBeam.SectionInf.Tf, MyBeam.PorteeH, -EpSymb + MyBeam.SectionInf.Tf)
            Case Cls_Beam.Enu_TypeBeam.PoutreCourbe

                ' The arc spans AngleSemelle centred on the vertical, so the supports sit at plus
                ' and minus half the angle, at (±x, y) on the neutral radius.
                Dim AngleSemelle As Single = MyBeam.AnglePoutreCourbe
                Dim RayonInf As Single = MyBeam.RayCourbe - MyBeam.HMembInfOri + MyBeam.SectionInf.Tf
                Dim RayonSup As Single = MyBeam.RayCourbe + MyBeam.HauteurOri - MyBeam.HMembInfOri - MyBeam.SectionSup.Tf
                Dim x, y As Single

                x = MyBeam.RayCourbe * CSng(Math.Sin(AngleSemelle / 2))
                y = MyBeam.RayCourbe * CSng(Math.Cos(AngleSemelle / 2))

                Dim iArc As Integer = MyBeam.NombreDivisionsArc(AngleSemelle)

                AddArcPlein(MyGr, MyBrushInf, 0, 0, AngleSemelle, RayonInf, RayonInf - EpSymb, MyParAff, , iArc)
                AddArcPlein(MyGr, MyBrushSup, 0, 0, AngleSemelle, RayonSup, RayonSup + EpSymb, MyParAff, , iArc)

                MyBeam.DrawSupport(MyGr, ParAff, -x, y, x, y)

        End Select

    End Sub

    ''' <summary>
    ''' Paints the whole view. It sets the scale, draws the beam and flange strips, then the section
    ''' markers, the dimensions, the singular points and the legend. In continuous mode it stops
    ''' after red flange strips and jumps to FinTrait so the brushes are still disposed.
    ''' </summary>
    Private Sub DrawMaintien(ByRef MyGr As Graphics, ByRef Img As PictureBox, ByRef Maintien As Cls_MaintienLateral, ByRef MyBeam As Cls_Beam)
        'variables Section Support et Section Maintenue
        Dim dimCarac As Single
        Dim i As Int16
        Dim lFirstY As Boolean

        Dim sWi As Single = Img.ClientRectangle.Width
        Dim sHi As Single = Img.ClientRectangle.Height

        lFirstY = True
        MAJ_ParametresAffichage(sWi, sHi, dimCarac)

        If lTrace Then
            MyBeam.TraceDrawBasic(MyGr, MyParAff)
        Else
            MyBeam.FilledDrawBasic(MyGr, sHi, sWi, MyParAff)
        End If

        MAJ_ParametreRechercheSouris(MyBeam)

        Dim x, x0, y0, x1, y1, yF As Single '(x),(x0,y0),(x1,y1)
        Dim xLocal() As Single 'Abscisses du maintien dans le logiciel (time to time)

        Dim y As Single

        Dim MyPenBlack As Pen 'pen noir pour traits des poignées
        Dim MyPenCyan As Pen 'Pen vert pour traits des pointillés singuliers
        Dim x2, deltaY, HDispo, YPointSing As Single '(x2,deltaY,HDispo,YPointSing)
        Dim i1 As Integer 'Compteur

        Dim uCourbe As Single

        Dim BrushSup, BrushInf As System.Drawing.Drawing2D.LinearGradientBrush
        Dim MyBrushRouge, MyBrushVert As SolidBrush

        ' Both gradients run diagonally across the picture. A SmartBeam uses the upper-flange
        ' colour for both flanges.
        BrushSup = New System.Drawing.Drawing2D.LinearGradientBrush(New PointF(0, 0), New PointF(sWi, sWi), Color.DarkGray, ColorBeamSup.Couleur)
        If lSmartBeam Then
            BrushInf = New System.Drawing.Drawing2D.LinearGradientBrush(New PointF(0, 0), New PointF(sWi, sWi), Color.DarkGray, ColorBeamSup.Couleur)
        Else
            BrushInf = New System.Drawing.Drawing2D.LinearGradientBrush(New PointF(0, 0), New PointF(sWi, sWi), Color.DarkGray, ColorBeamInf.Couleur)
        End If

        MyBrushRouge = New SolidBrush(Color.Red)
        MyBrushVert = New SolidBrush(Color.LightGreen)

        ' Recomputed on every paint because the scale follows the picture size.
        EpSymb = EPAFF / MyParAff.CRed

        If Maintien.lContinu Then
            DrawMaintienSemelle(MyGr, MyBeam, MyParAff, MyBrushRouge, MyBrushRouge, EpSymb)

            GoTo FinTrait
        End If


        DrawMaintienSemelle(MyGr, MyBeam, MyParAff, BrushSup, BrushInf, EpSymb)

        ' Works on a copy of the positions so that a dragged section can be drawn at xNew without
        ' changing MaintienLocal before mouse-up.
        ReDim xLocal(Maintien.nbSectMaintenues - 1)
        For i = 0 To Maintien.nbSectMaintenues - 1 'Chargement du tableau xPoint Loc.
            xLocal(i) = CSng(Maintien.xSections(i))
        Next i
        If lDropComp And iPoigneeM <> -1 Then
            xLocal(iPoigneeM) = xNew
        End If


        MyPenBlack = New Pen(Color.Black) 'Pen noir pour traits des poignées
        MyPenCyan = New Pen(ColorSectionSinguliere.Couleur)
        ' Curved beam: each angle u is placed at radius r as (r sin u, r cos u), so u = 0 is the
        ' top of the arc and positive angles go right.
        If lCourbe Then
            For i = 1 To MaintienLocal.nbSectMaintenues
                'Pour les bords de poignees
                uCourbe = xLocal(i - 1)

                yF = MyBeam.RayCourbe + MyBeam.HauteurOri - MyBeam.HMembInfOri - MyBeam.SectionSup.Tf + EpSymb / 2
                x0 = yF * CSng(Math.Sin(uCourbe))
                y0 = yF * CSng(Math.Cos(uCourbe))
                AddMaintien(MyGr, x0, y0, EpSymb, True, MaintienLocal.MaintienSection(i - 1), MyBrushRouge, MyBrushVert, MyParAff)

                yF = MyBeam.RayCourbe - MyBeam.HMembInfOri + MyBeam.SectionInf.Tf - EpSymb / 2
                x1 = yF * CSng(Math.Sin(uCourbe))
                y1 = yF * CSng(Math.Cos(uCourbe))
                AddMaintien(MyGr, x1, y1, EpSymb, False, MaintienLocal.MaintienSection(i - 1), MyBrushRouge, MyBrushVert, MyParAff)

                ' Only interior sections get a web line and a drag handle; the first and last
                ' sections are the supports and cannot move.
                If i > 1 And i < Maintien.nbSectMaintenues Then
                    yF = MyBeam.RayCourbe + MyBeam.HauteurOri - MyBeam.HMembInfOri - MyBeam.SectionSup.Tf
                    x0 = yF * CSng(Math.Sin(uCourbe))
                    y0 = yF * CSng(Math.Cos(uCourbe))

                    yF = MyBeam.RayCourbe - MyBeam.HMembInfOri + MyBeam.SectionInf.Tf
                    x1 = yF * CSng(Math.Sin(uCourbe))
                    y1 = yF * CSng(Math.Cos(uCourbe))
                    ' During a drag, the line turns to the singular-point colour when the section
                    ' has snapped onto a singular point.
                    If lAttraction And iCompM = i - 1 And lDropComp Then
                        AddLigne(MyGr, MyPenCyan, x0, y0, x1, y1, MyParAff)
                    Else
                        AddLigne(MyGr, MyPenBlack, x0, y0, x1, y1, MyParAff)
                    End If

                    If iPoigneeM = i - 1 Then
                        AddRectanglePleinTourne(MyGr, New SolidBrush(Color.DarkOrange), Pens.Black, (x0 + x1) / 2, (y0 + y1) / 2, EpSymb, uCourbe, MyParAff)
                    Else
                        AddRectanglePleinTourne(MyGr, New SolidBrush(Color.Yellow), Pens.Black, (x0 + x1) / 2, (y0 + y1) / 2, EpSymb, uCourbe, MyParAff)
                    End If

                End If


            Next i

        Else


            For i = 1 To Maintien.nbSectMaintenues 'Traçage de la poignée.
                'Pour les bords de poignees
                x = xLocal(i - 1)

                y0 = MyBeam.YFibreInferieure(x) 'y0 = yF
                y1 = y0 + MyBeam.HauteurPoutre(x)

                ' The lower circle is drawn half a symbol inside the lower flange and the upper
                ' circle half a symbol inside the upper flange, so both sit inside the flange
                ' strips.
                AddMaintien(MyGr, x, y0 + MyBeam.SectionInf.Tf - EpSymb / 2, EpSymb, False, Maintien.MaintienSection(i - 1), MyBrushRouge, MyBrushVert, MyParAff)

                AddMaintien(MyGr, x, y1 - MyBeam.SectionSup.Tf + EpSymb / 2, EpSymb, True, Maintien.MaintienSection(i - 1), MyBrushRouge, MyBrushVert, MyParAff)


                'Pour les trais de decoupe
                'Trait vertical de dessin des sections singulière
                If i > 1 And i < Maintien.nbSectMaintenues Then
                    yF = (y0 + y1) / 2
                    If lAttraction And iCompM = i - 1 And lDropComp Then
                        AddLigne(MyGr, MyPenCyan, x, y0 + MyBeam.SectionInf.Tf, x, y1 - MyBeam.SectionSup.Tf, MyParAff)
                    Else
                        AddLigne(MyGr, MyPenBlack, x, y0 + MyBeam.SectionInf.Tf, x, y1 - MyBeam.SectionSup.Tf, MyParAff)
                    End If

                    ' The hovered handle is orange, the others yellow. A square of side 2·EpSymb
                    ' is centred at mid-height.
                    If iPoigneeM = i - 1 Then
                        AddRectanglePlein(MyGr, Color.DarkOrange, x - EpSymb, yF - EpSymb, x + EpSymb, yF + EpSymb, MyParAff)
                    Else
                        AddRectanglePlein(MyGr, Color.Yellow, x - EpSymb, yF - EpSymb, x + EpSymb, yF + EpSymb, MyParAff)
                    End If
                End If
            Next i

        End If

        'Flèches de cotation
        DrawCotation(MyGr, dimCarac, Maintien, MyBeam, xLocal)

        'Trait Sections Singulières
        If lSingulier Then

            ' Refills xPoints and nbPoints on every paint. NouvelleXSection snaps to these values,
            ' so attraction uses the points of the last drawing.
            MyBeam.PointsSinguliers(xPoints, nbPoints)

            MyPenCyan = New Pen(ColorSectionSinguliere.Couleur, 2)

            YPointSing = MyBeam.SectionInf.Tf
            HDispo = MyBeam.HauteurExt - MyBeam.SectionSup.Tf
            x2 = MyBeam.HMembInfExt

            ' The margin is one tenth of the height between the flanges.
            deltaY = (HDispo - YPointSing) / MARGEECRAN ' Ce n'est pas un EP mais une Marge.

            For i1 = 0 To nbPoints - 1
                'Dessin de la section singuliere

                MyBeam.DrawPointSingulier(MyGr, MyPenCyan, xPoints(i1), MyParAff, deltaY)

            Next

        End If

        'Légende des symboles de maintien

        If lFirstY Then

            ' The legend is placed 6 pixels from the left and 12 pixels above the bottom,
            ' converted to beam units. The restrained symbol is drawn first and the free symbol
            ' one symbol pitch below it.
            x = xUnivers(MyParAff, 6)
            y = yUnivers(MyParAff, sHi - 12)

            AddMaintien(MyGr, x, y, EpSymb, True, Cls_MaintienLateral.Enu_MaintienSection.Sup, MyBrushRouge, MyBrushVert, MyParAff)

            AddTexte(MyGr, Brushes.Black, strDepMaintenu, MyFontNormal, x + 2 * EpSymb, y, MyParAff, HorizontalAlignment.Left, VerticalAlignement.Middle)
            AddMaintien(MyGr, x, y + 2 * EpSymb, EpSymb, True, Cls_MaintienLateral.Enu_MaintienSection.Inf, MyBrushRouge, MyBrushVert, MyParAff)

            AddTexte(MyGr, Brushes.Black, strDepLibre, MyFontNormal, (x + 2 * EpSymb), (y + 2 * EpSymb), MyParAff, HorizontalAlignment.Left, VerticalAlignement.Middle)


        End If

' Shared exit, so that both the continuous and discrete paths dispose the brushes created above.
FinTrait:

        BrushSup.Dispose()
        BrushInf.Dispose()
        MyBrushRouge.Dispose()
        MyBrushVert.Dispose()

    End Sub

    ''' <summary>
    ''' Returns radius times the absolute angle difference, in the length unit. Example: radius 10
    ''' and angles 0.2 and 0.5 give 3. lUnit chooses whether the unit suffix is appended.
    ''' </summary>
    Private Function GetStringPolaire(ByVal AlphaO As Single, ByVal AlphaE As Single, ByVal lUnit As Boolean) As String
        '
        'Objectif: retourne la valeur de la longueur du tronçon angulaire 
        '   allant de AlphaO à AlphaE
        '
        'Paramètres:
        '   - AlphaO:   Angle de départ
        '   - AlphaE:   Angle d'arrivée
        ' lUnit        Statut d'unité
        '
        'Variables: 
        '   - BayCarac:     Valeur du Rayon géométrique de la piece
        '   - dAlpha:   Ecart angualire
        '
        'Retour:
        '   Valeur (String) de l'Ouverture géométrique de la piece
        '
        Dim BayCarac As Single
        Dim dAlpha As Single
        Select Case TypePolaire
            Case Enu_CoordonneesPolaires.Angle
            Case Enu_CoordonneesPolaires.AxeNeutre
                BayCarac = tabPoutres(iPoutreEnCours).RayCourbe
            Case Enu_CoordonneesPolaires.SemelleInf
                BayCarac = tabPoutres(iPoutreEnCours).RayCourbe - tabPoutres(iPoutreEnCours).HMembInfOri
            Case Enu_CoordonneesPolaires.SemelleSup
                BayCarac = tabPoutres(iPoutreEnCours).RayCourbe + tabPoutres(iPoutreEnCours).HauteurOri - tabPoutres(iPoutreEnCours).HMembInfOri
        End Select
        dAlpha = Math.Abs(AlphaE - AlphaO)
        If lUnit Then
            GetStringPolaire = GetString(BayCarac * dAlpha, Enu_TypeVariable.Longueur)
        Else
            GetStringPolaire = GetStringNoUnit(BayCarac * dAlpha, Enu_TypeVariable.Longueur)
        End If

    End Function

    ''' <summary>
    ''' Draws the spacing chain between sections, the overall dimensions for a hovered or dragged
    ''' handle, and the flange label. When not dragging it also rebuilds xCotations for hit-testing.
    ''' </summary>
    Private Sub DrawCotation(ByVal MyGr As Graphics, ByVal dCarac As Single, ByRef Maintien As Cls_MaintienLateral, ByVal MyBeam As Cls_Beam, ByVal xLocal As Single())
        '
        'Objectif: dessiner les cotations des maintiens
        '

        Dim x, xNew, x0 As Single
        Dim indice As Integer
        Dim x01, y01 As Single
        Dim iRef As Integer
        Dim yF_1, Y0, ySup As Single
        Dim BaseCourbe As Single
        Dim str As String

        EpCotation = MyGr.MeasureString("X", MyFontCotation).Height


        If lCourbe Then

            ' Curved dimension radius: below the intrados by the smaller of 5/8 of DimCarac and
            ' two text heights. BaseCourbe is the radius of the overall dimension, a third of the
            ' beam height above the extrados.
            yCotation = tabPoutres(iPoutreEnCours).RayCourbe - tabPoutres(iPoutreEnCours).HMembInfOri - Math.Min((dCarac * 5 / 8), (2 * EpCotation / MyParAff.CRed))

            BaseCourbe = tabPoutres(iPoutreEnCours).RayCourbe + (tabPoutres(iPoutreEnCours).HauteurOri * 4 / 3) + EpSymb - tabPoutres(iPoutreEnCours).HMembInfOri

            iRef = 0
            If Not lReferenceG Then
                iRef = 1
            End If


            ' Draws an arc arrow for every spacing except the one being edited. In right-reference
            ' mode, iRef shifts the edited spacing index by one.
            For indice = 0 To Maintien.nbSectMaintenues - 2 'dessin maintien

                If Not lEdit Or Not indice = iEditCot + iRef Then

                    AddFlecheArc(MyGr, MyPenCotation, 0, 0, yCotation, xLocal(indice), xLocal(indice + 1), , , MyParAff)

                End If

            Next indice

            yF_1 = MyBeam.RayCourbe - tabPoutres(iPoutreEnCours).HMembInfOri - EpSymb

            For indice = 0 To Maintien.nbSectMaintenues - 1
                x0 = xLocal(indice)
                AddLigne(MyGr, MyPenCotation, XCoordPlan(yF_1, x0), YCoordPlan(yF_1, x0), XCoordPlan(yCotation, x0), YCoordPlan(yCotation, x0), MyParAff)
            Next indice

            ' Left reference: every spacing but the last is editable and gets a filled label. The
            ' last spacing absorbs the remainder up to the right support, so its label uses the
            ' picture background.
            If lReferenceG Then

                For indice = 1 To Maintien.nbSectMaintenues - 2
                    If lEdit And indice - 1 = iEditCot Then
                        AddFlecheArc(MyGr, MyPenGrasCot, 0, 0, yCotation, xLocal(indice - 1), xLocal(indice), False, True, MyParAff)
                    Else
                        xNew = (xLocal(indice - 1) + xLocal(indice)) / 2
                        x01 = CSng(XCoordPlan(yCotation, xNew))
                        y01 = CSng(YCoordPlan(yCotation, xNew))
                        AddTexteFond(MyGr, MyPenBrushCotation, GetStringPolaire(xLocal(indice - 1), xLocal(indice), True), MyFontCotation, x01, y01, MyParAff, HorizontalAlignment.Center, VerticalAlignement.Middle, MyBrushFond, MyPenCotation)
                    End If
                Next indice
                indice = Maintien.nbSectMaintenues - 1
                xNew = (xLocal(indice - 1) + xLocal(indice)) / 2
                x01 = CSng(XCoordPlan(yCotation, xNew))
                y01 = CSng(YCoordPlan(yCotation, xNew))

                AddTexteFond(MyGr, MyPenBrushCotation, GetStringPolaire(xLocal(indice - 1), xLocal(indice), True), MyFontCotation, x01, y01, MyParAff, HorizontalAlignment.Center, VerticalAlignement.Middle, MyBrushNoFond, MyPenCotation)
            Else
                xNew = (xLocal(0) + xLocal(1)) / 2
                x01 = CSng(XCoordPlan(yCotation, xNew))
                y01 = CSng(YCoordPlan(yCotation, xNew))
                AddTexteFond(MyGr, MyPenBrushCotation, GetStringPolaire(xLocal(0), xLocal(1), True), MyFontCotation, x01, y01, MyParAff, HorizontalAlignment.Center, VerticalAlignement.Middle, MyBrushNoFond, MyPenCotation)

                For indice = 2 To Maintien.nbSectMaintenues - 1
                    If lEdit And indice - 2 = iEditCot Then
                        AddFlecheArc(MyGr, MyPenGrasCot, 0, 0, yCotation, xLocal(indice - 1), xLocal(indice), True, False, MyParAff)
                    Else
                        xNew = (xLocal(indice - 1) + xLocal(indice)) / 2
                        x01 = CSng(XCoordPlan(yCotation, xNew))
                        y01 = CSng(YCoordPlan(yCotation, xNew))

                        AddTexteFond(MyGr, MyPenBrushCotation, GetStringPolaire(xLocal(indice - 1), xLocal(indice), True), MyFontCotation, x01, y01, MyParAff, HorizontalAlignment.Center, VerticalAlignement.Middle, MyBrushFond, MyPenCotation)
                    End If
                Next indice
            End If

        Else

            ' Both candidates are negative, so the more distant one is kept. Example: DimCarac 0.8
            ' gives -0.5; a 14 px text at 50 px per unit gives -0.56, so the line is at -0.56.
            yCotation = Math.Min((-dCarac * 5 / 8), (-2 * EpCotation / MyParAff.CRed))

            ' Overall dimension level: a third above the taller end height, raised by the slab
            ' thickness for composite beams.
            BaseCourbe = Math.Max(tabPoutres(iPoutreEnCours).HauteurOri, tabPoutres(iPoutreEnCours).HauteurExt) * 4 / 3 + EpSymb
            If tabPoutres(iPoutreEnCours).Type = Cls_Beam.Enu_TypeBeam.PoutreMixte Then
                BaseCourbe = BaseCourbe + tabPoutres(iPoutreEnCours).Dalle.Epaisseur
            End If

            If lReferenceG Then

                For indice = 1 To Maintien.nbSectMaintenues - 2
                    If lEdit And indice - 1 = iEditCot Then
                        AddFleche(MyGr, MyPenGrasCot, xLocal(indice - 1), yCotation, xLocal(indice), yCotation, MyParAff, False, True)
                    Else
                        AddCotationHFond(MyGr, MyParAff, xLocal(indice - 1), xLocal(indice), -EpSymb, -EpSymb, yCotation, MyBrushFond)
                    End If
                Next indice

                AddCotationHFond(MyGr, MyParAff, xLocal(Maintien.nbSectMaintenues - 2), xLocal(Maintien.nbSectMaintenues - 1), -EpSymb, -EpSymb, yCotation, MyBrushFond, False)

                ' When the first spacing is edited from the left, an extension line is drawn down
                ' from the left support, because that spacing starts at x = 0.
                If lEdit And iEditCot = 0 Then
                    AddLigne(MyGr, MyPenCotation, 0, 0, 0, yCotation, MyParAff)
                End If
            Else
                AddCotationHFond(MyGr, MyParAff, xLocal(0), xLocal(1), -EpSymb, -EpSymb, yCotation, MyBrushFond, False)

                For indice = 2 To Maintien.nbSectMaintenues - 1
                    If lEdit And indice - 2 = iEditCot Then
                        AddFleche(MyGr, MyPenGrasCot, xLocal(indice - 1), yCotation, xLocal(indice), yCotation, MyParAff, True, False)
                    Else
                        AddCotationHFond(MyGr, MyParAff, xLocal(indice - 1), xLocal(indice), -EpSymb, -EpSymb, yCotation, MyBrushFond)
                    End If
                Next indice

                ' In right-reference mode the last editable spacing ends at the right support, so
                ' an extension line is drawn there.
                If lEdit And iEditCot = MaintienLocal.nbSectMaintenues - 3 Then
                    AddLigne(MyGr, MyPenCotation, tabPoutres(iPoutreEnCours).PorteeH, tabPoutres(iPoutreEnCours).YFibreInferieure(tabPoutres(iPoutreEnCours).PorteeH), tabPoutres(iPoutreEnCours).PorteeH, yCotation, MyParAff)
                End If
            End If

        End If

        'Cotation de la Section Deplacée
        'Sélection de l'abscisse de la poignée déplacée (iPoigneeM)

        If iPoigneeM > -1 Then
            If lCourbe Then

                Y0 = tabPoutres(iPoutreEnCours).RayCourbe + tabPoutres(iPoutreEnCours).HauteurOri - tabPoutres(iPoutreEnCours).HMembInfOri + EpSymb

                AddLigne(MyGr, MyPenCotation, XCoordPlan(Y0, xLocal(0)), YCoordPlan(Y0, xLocal(0)), XCoordPlan(BaseCourbe, xLocal(0)), YCoordPlan(BaseCourbe, xLocal(0)), MyParAff)
                AddLigne(MyGr, MyPenCotation, XCoordPlan(Y0, xLocal(Maintien.nbSectMaintenues - 1)), YCoordPlan(Y0, xLocal(Maintien.nbSectMaintenues - 1)), XCoordPlan(BaseCourbe, xLocal(Maintien.nbSectMaintenues - 1)), YCoordPlan(BaseCourbe, xLocal(Maintien.nbSectMaintenues - 1)), MyParAff)

                AddLigne(MyGr, MyPenCotation, XCoordPlan(Y0, xLocal(iPoigneeM)), YCoordPlan(Y0, xLocal(iPoigneeM)), XCoordPlan(BaseCourbe, xLocal(iPoigneeM)), YCoordPlan(BaseCourbe, xLocal(iPoigneeM)), MyParAff)

                AddFlecheArc(MyGr, MyPenCotation, 0, 0, BaseCourbe, xLocal(0), xLocal(iPoigneeM), , , MyParAff)
                AddFlecheArc(MyGr, MyPenCotation, 0, 0, BaseCourbe, xLocal(iPoigneeM), xLocal(Maintien.nbSectMaintenues - 1), , , MyParAff)

                x01 = CSng(XCoordPlan(BaseCourbe, (xLocal(0) + xLocal(iPoigneeM)) / 2))
                y01 = CSng(YCoordPlan(BaseCourbe, (xLocal(0) + xLocal(iPoigneeM)) / 2))
                AddTexteFond(MyGr, MyPenBrushCotation, GetStringPolaire(xLocal(0), xLocal(iPoigneeM), True), MyFontCotation, x01, y01, MyParAff, HorizontalAlignment.Center, VerticalAlignement.Middle, MyBrushNoFond, MyPenCotation)
                x01 = CSng(XCoordPlan(BaseCourbe, (xLocal(Maintien.nbSectMaintenues - 1) + xLocal(iPoigneeM)) / 2))
                y01 = CSng(YCoordPlan(BaseCourbe, (xLocal(Maintien.nbSectMaintenues - 1) + xLocal(iPoigneeM)) / 2))

                AddTexteFond(MyGr, MyPenBrushCotation, GetStringPolaire(xLocal(iPoigneeM), xLocal(Maintien.nbSectMaintenues - 1), True), MyFontCotation, x01, y01, MyParAff, HorizontalAlignment.Center, VerticalAlignement.Middle, MyBrushNoFond, MyPenCotation)

            Else

                x = xLocal(iPoigneeM)
                ySup = CSng(tabPoutres(iPoutreEnCours).YFibreSup(x, True))


                'Cotation de la portion gauche du raidisseur
                AddCotationH(MyGr, MyParAff, 0, xLocal(iPoigneeM), tabPoutres(iPoutreEnCours).YFibreSup(0, True), ySup, BaseCourbe)

                'Cotation de la portion droite du raidisseur
                AddCotationH(MyGr, MyParAff, xLocal(iPoigneeM), tabPoutres(iPoutreEnCours).PorteeH, ySup, tabPoutres(iPoutreEnCours).YFibreSup(tabPoutres(iPoutreEnCours).PorteeH, True), BaseCourbe)

                ' The label naming the restrained flange is shown only while hovering, not during
                ' a drag.
                If Not lDropComp Then


                    Select Case Maintien.MaintienSection(iPoigneeM)
                        Case Cls_MaintienLateral.Enu_MaintienSection.Both : str = strBothF
                        Case Cls_MaintienLateral.Enu_MaintienSection.Inf : str = strLowerF
                        Case Cls_MaintienLateral.Enu_MaintienSection.Sup : str = strUpperF
                    End Select

                    AddTexte(MyGr, New SolidBrush(ColorCotation.Couleur), str, MyFontCotation, xLocal(iPoigneeM), tabPoutres(iPoutreEnCours).YFibreSup(xLocal(iPoigneeM), True) + EpSymb, MyParAff, HorizontalAlignment.Center, VerticalAlignement.Bottom)

                End If

            End If
        End If

        ' Label positions are rebuilt only when not dragging, so hit-testing keeps stable targets.
        ' Example: sections at 0, 2, 5 and 8 give midpoints 1 and 3.5 from the left, or 3.5 and
        ' 6.5 from the right.
        If lDropComp = False Then
            If Maintien.nbSectMaintenues > 2 Then
                ReDim xCotations(Maintien.nbSectMaintenues - 3)
                If lReferenceG Then
                    For indice = 0 To Maintien.nbSectMaintenues - 3
                        xCotations(indice) = (xLocal(indice) + xLocal(indice + 1)) / 2

                    Next indice
                Else
                    For indice = 1 To Maintien.nbSectMaintenues - 2
                        xCotations(indice - 1) = (xLocal(indice) + xLocal(indice + 1)) / 2
                    Next indice
                End If

            End If
        End If

        '
        'Retour
        '       Rien
    End Sub

    ''' <summary>
    ''' Draws one flange circle. An upper circle is shown free when the section restrains only the
    ''' lower flange, and a lower circle is shown free when only the upper flange is restrained. Any
    ''' other value draws it as restrained.
    ''' </summary>
    Private Sub AddMaintien(ByVal MyGr As Graphics, ByVal xMaintien As Single, ByVal yMaintien As Single, ByVal Diametre As Single, ByVal lSup As Boolean, ByVal TypeMaintien As Cls_MaintienLateral.Enu_MaintienSection, ByRef MyBrushMaintien As SolidBrush, ByRef MyBrushLibre As SolidBrush, ByRef ParAff As strAffichage)

        Dim lDessin As Boolean

        If lSup Then
            lDessin = TypeMaintien = Cls_MaintienLateral.Enu_MaintienSection.Inf
        Else
            lDessin = TypeMaintien = Cls_MaintienLateral.Enu_MaintienSection.Sup
        End If

        If lDessin Then
            AddCerclePlein(MyGr, MyBrushLibre, xMaintien, yMaintien, Diametre, ParAff)

        Else

            AddCerclePlein(MyGr, MyBrushMaintien, xMaintien, yMaintien, Diametre, ParAff)

        End If



    End Sub
#End Region


    ''' <summary>
    ''' An open spacing edit is dropped without being applied, because the section count changes.
    ''' The handle arrays are then resized to the new count.
    ''' </summary>
    Private Sub cmd_Ajouter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Ajouter.Click
        If lEdit Then
            Me.txt_Cotation.Visible = False
            lEdit = False
        End If

        MaintienLocal.AjouteMaintien()

        ReInitPoignees()

        Me.img_Main.Invalidate()

        Me.cmd_Ajouter.Enabled = (MaintienLocal.nbSectMaintenues < NBMAXMAINTIENS)
        Me.cmd_Supprimer.Enabled = (MaintienLocal.nbSectMaintenues > 2)

    End Sub

    Private Sub cmd_Supprimer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Supprimer.Click
        If lEdit Then
            Me.txt_Cotation.Visible = False
            lEdit = False
        End If

        MaintienLocal.SupprimeMaintien()

        ReInitPoignees()

        Me.img_Main.Invalidate()
        Me.cmd_Ajouter.Enabled = (MaintienLocal.nbSectMaintenues < NBMAXMAINTIENS)
        Me.cmd_Supprimer.Enabled = (MaintienLocal.nbSectMaintenues > 2)

    End Sub

#Region "GESTION DES EVENEMENTS DANS IMG_MAIN"

    ''' <summary>
    ''' While dragging, it recomputes xNew and shows a "no" cursor when the position had to be
    ''' clamped. Otherwise it refreshes the hover targets and picks a cursor: hand for a label or
    ''' flange circle, move cursor for a handle, default over the end sections.
    ''' </summary>
    Private Sub img_Main_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles img_Main.MouseMove
        '
        'Objectif: Capter le mouvement de la souris sur le dessin de la poutre.
        '   Il faut identifier si le mouvement a pour conséquence de déplacer un
        '   point de la section ou de simplement quitter l'approche d'un Elt de la section.
        '
        'Variables: 
        '   - xReel:    Abscisse réelle de la souris
        '   - yReel:    Ordonnée réelle de la souris
        '
        'Retour:
        '   Frame 1 redéssinée et rien d'autre

        Dim lOut As Boolean

        xSouris = e.X : ySouris = e.Y 'Récupération des coordonnées du pointeur souris.

        If lDropComp Then 'Si un point de la section est déplacé.
            img_Main.Cursor = MyCursor 'On modifie le pointeur

            xNew = NouvelleXSection(e.X, e.Y, lOut) 'Calcul de la nouvelle abscisse du maintien.

            Me.img_Main.Invalidate() 'Redéssine l'image.

            If lOut Then
                img_Main.Cursor = Cursors.No
            Else
                img_Main.Cursor = MyCursor 'On modifie le pointeur
            End If
        Else 'Si la souris n'a jamais cliqué ou est relachée sur img_Main.
            WhereIsTheMouse() 'Si la souris a déjà cliqué, affichage en surbrillance de tout point proche de la souris.
            If iCotation > -1 Then
                Me.img_Main.Cursor = Cursors.Hand
            ElseIf iCompM = -1 _
            Or iCompM = 0 _
            Or iCompM = MaintienLocal.nbSectMaintenues - 1 Then
                Me.img_Main.Cursor = Cursors.Default 'sinon on récupere le focus
            ElseIf PCompM = enu_PointSouris.Poignee Then
                Me.img_Main.Cursor = MyCursor
            Else
                ' On a curved beam flange circles cannot be clicked, so no hand cursor is shown
                ' for them.
                If Not lCourbe Then
                    Me.img_Main.Cursor = Cursors.Hand
                End If
            End If
            img_Main.Invalidate()
        End If


    End Sub

    ''' <summary>
    ''' An open edit takes priority: any click in the picture forces it closed. Otherwise a left
    ''' click starts a drag on a handle, toggles a flange on a straight beam, or opens the spacing
    ''' editor on a label.
    ''' </summary>
    Private Sub img_Main_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles img_Main.MouseDown

        If lEdit Then
            GestionSaisieCotation(True)
            Me.img_Main.Invalidate()

        ElseIf e.Button = Windows.Forms.MouseButtons.Left Then

            If iCompM >= 0 Then 'Si la souris est 'sur' une composante d'un maintien,...

                If PCompM = enu_PointSouris.Poignee Then 'Si pour la le point le plus proche est une poignee

                    ' MouseUp always clears the flag, so in practice this starts a drag.
                    lDropComp = Not lDropComp 'Nouveau recupération du déplacement.

                    If lDropComp Then 'Le drop a bien ete grappe

                        ' For a curved beam the grab point is stored as the polar abscissa, to
                        ' match the angles computed while dragging.
                        xInitial = e.X
                        xNew = CSng(xUnivers(MyParAff, e.X))
                        If lCourbe Then
                            Dim yTemp As Single
                            yTemp = CSng(yUnivers(MyParAff, e.Y))
                            CoordonneesPolaires(xNew, yTemp)
                            xInitial = xNew
                        End If

                        img_Main.Invalidate()
                    End If
                Else

                    If Not lCourbe Then
                        CliqueMaintien(PCompM, iCompM)
                        img_Main.Invalidate()
                    End If

                End If


            ElseIf iCotation > -1 Then

                ' Opens the editor for the hovered spacing. The upper bound leaves room for the
                ' sections that must follow, at dSpaceMini each.
                lEdit = True
                iEditCot = iCotation
                xSMin = dSpaceMini

                If lCourbe Then

                    If lReferenceG Then

                        xSMax = ((MaintienLocal.xSections(MaintienLocal.nbSectMaintenues - 1) - MaintienLocal.xSections(iCotation)) * tabPoutres(iPoutreEnCours).RayCourbe) - ((MaintienLocal.nbSectMaintenues - 2 - iCotation) * dSpaceMini)
                        txt_Cotation.Text = GetStringPolaire(MaintienLocal.xSections(iCotation + 1), MaintienLocal.xSections(iCotation), False)
                    Else

                        xSMax = ((MaintienLocal.xSections(iCotation + 2) - MaintienLocal.xSections(0)) * tabPoutres(iPoutreEnCours).RayCourbe) - ((iCotation + 1) * dSpaceMini)
                        txt_Cotation.Text = GetStringPolaire(MaintienLocal.xSections(iCotation + 2), MaintienLocal.xSections(iCotation + 1), False)
                    End If

                    txt_Cotation.Left = (xEcran(MyParAff, XCoordPlan(yCotation, xCotations(iCotation))) - txt_Cotation.Width / 2) + img_Main.Left
                    txt_Cotation.Top = (yEcran(MyParAff, YCoordPlan(yCotation, xCotations(iCotation))) - (EpCotation / 2)) + img_Main.Top

                Else
                    If lReferenceG Then

                        ' Example: span 10, sections 0, 2, 5, 10 and dSpaceMini 0.333. Editing
                        ' spacing 0 from the left gives a maximum of 10 - 0 - 2·0.333 = 9.33.
                        xSMax = tabPoutres(iPoutreEnCours).PorteeH - MaintienLocal.xSections(iCotation) - ((MaintienLocal.nbSectMaintenues - 2 - iCotation) * dSpaceMini)
                        txt_Cotation.Text = GetStringNoUnit(MaintienLocal.xSections(iCotation + 1) - MaintienLocal.xSections(iCotation), Enu_TypeVariable.Longueur)
                    Else

                        ' Right reference: the edited section can move down to x = 0 but must
                        ' leave (k + 1) minimum spacings before it. For k = 0 with section 2 at 5,
                        ' the maximum is 5 - 0.333 = 4.67.
                        xSMax = MaintienLocal.xSections(iCotation + 2) - ((iCotation + 1) * dSpaceMini)
                        txt_Cotation.Text = GetStringNoUnit(MaintienLocal.xSections(iCotation + 2) - MaintienLocal.xSections(iCotation + 1), Enu_TypeVariable.Longueur)
                    End If

                    ' The box is centred on the label, converted to screen pixels and offset by
                    ' the picture's position in the group box.
                    txt_Cotation.Left = (xEcran(MyParAff, xCotations(iCotation)) - txt_Cotation.Width / 2) + img_Main.Left
                    txt_Cotation.Top = (yEcran(MyParAff, yCotation) - EpCotation) + img_Main.Top
                End If

                txt_Cotation.Visible = True
                txt_Cotation.Focus()
                img_Main.Invalidate()

            End If

        End If

    End Sub

    ''' <summary>
    ''' Ends a drag by storing the last computed xNew. The handle ordinate arrays are not recomputed
    ''' here.
    ''' </summary>
    Private Sub img_Main_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles img_Main.MouseUp
        '
        'Objectif: Gerer les drops.
        '

        If lDropComp Then 'Si un point de la section est déplacé.
            lDropComp = False
            MaintienLocal.xSections(iCompM) = xNew
            img_Main.Invalidate()
        End If


    End Sub

    ''' <summary>
    ''' The new position starts from the stored position of the dragged section, shifted by the
    ''' mouse movement since the grab. It is then rounded to the grid, pulled onto a nearby singular
    ''' point, and finally clamped between its neighbours with MARGEMIN. lOut reports the clamp.
    ''' </summary>
    Private Function NouvelleXSection(ByVal xSouris As Single, ByVal ySouris As Single, ByRef lOut As Boolean) As Single
        '
        'Objectif: Déterminer l'abscisse du maintien déplacé a l'extremite du grappage
        'Paramètres:
        '   - xSouris: abcisse de la souris.
        '   - YSouris: ordonnée de la souris. 
        '   - lOut: indique si la nouvelle abscisse a été bornée
        '
        'retour
        '   NouvelleXSection
        '
        Dim NouvelleX As Single
        Dim xF, yF As Single
        Dim i As Int16

        If lCourbe Then

            xF = CSng(xUnivers(MyParAff, xSouris))
            yF = CSng(yUnivers(MyParAff, ySouris))
            CoordonneesPolaires(xF, yF)

            NouvelleX = CDbl(MaintienLocal.xSections(iCompM) + (xF - xInitial))
        Else
            ' Example: a section at 3 grabbed at pixel 200 and moved to 237 at 50 px per unit
            ' gives 3.74.
            NouvelleX = CDbl(MaintienLocal.xSections(iCompM) + (xSouris - xInitial) / MyParAff.CRed)

        End If

        lAttraction = False

        If lRegle Then
            NouvelleX = xRegle * CSng(Math.Round(NouvelleX / xRegle))
        End If

        ' The first singular point closer than dAttraction wins. With a point at 3.8 and
        ' dAttraction 0.2, the value 3.74 becomes 3.8.
        If lSingulier Then
            i = -1
            Do While i < nbPoints - 1 And lAttraction = False
                i = i + 1

                lAttraction = (Math.Abs(xPoints(i) - NouvelleX) < dAttraction)

                If lAttraction Then
                    NouvelleX = xPoints(i)
                End If
            Loop

        End If

        ' Clamping cancels any snap. With neighbours at 2 and 3.9 and MARGEMIN 0.2, the value 3.8
        ' becomes 3.7, with lOut set to True.
        lOut = False
        If NouvelleX < MaintienLocal.xSections(iCompM - 1) + MARGEMIN Then
            NouvelleX = MaintienLocal.xSections(iCompM - 1) + MARGEMIN
            lAttraction = False
            lOut = True
        ElseIf NouvelleX > MaintienLocal.xSections(iCompM + 1) - MARGEMIN Then
            NouvelleX = MaintienLocal.xSections(iCompM + 1) - MARGEMIN
            lAttraction = False
            lOut = True

        End If

        NouvelleXSection = NouvelleX


    End Function

    ''' <summary>
    ''' Clicking a flange circle frees that flange or restores it. From Both or the clicked flange
    ''' alone, the section becomes restrained on the other flange only. From the other flange alone
    ''' it becomes Both, so at least one flange stays restrained. End sections are not changed.
    ''' </summary>
    Private Sub CliqueMaintien(ByVal TypeM As enu_PointSouris, ByVal iCompM As Int16)


        If iCompM > 0 And iCompM < MaintienLocal.nbSectMaintenues - 1 Then

            Select Case TypeM

                Case enu_PointSouris.Inf

                    Select Case MaintienLocal.MaintienSection(iCompM)
                        Case Cls_MaintienLateral.Enu_MaintienSection.Both, Cls_MaintienLateral.Enu_MaintienSection.Inf
                            MaintienLocal.MaintienSection(iCompM) = Cls_MaintienLateral.Enu_MaintienSection.Sup
                        Case Cls_MaintienLateral.Enu_MaintienSection.Sup
                            MaintienLocal.MaintienSection(iCompM) = Cls_MaintienLateral.Enu_MaintienSection.Both
                        Case Else

                    End Select

                Case enu_PointSouris.Sup

                    Select Case MaintienLocal.MaintienSection(iCompM)
                        Case Cls_MaintienLateral.Enu_MaintienSection.Both, Cls_MaintienLateral.Enu_MaintienSection.Sup
                            MaintienLocal.MaintienSection(iCompM) = Cls_MaintienLateral.Enu_MaintienSection.Inf
                        Case Cls_MaintienLateral.Enu_MaintienSection.Inf
                            MaintienLocal.MaintienSection(iCompM) = Cls_MaintienLateral.Enu_MaintienSection.Both
                        Case Else

                    End Select

                Case Else

            End Select
        End If
    End Sub

#End Region

#Region "Gestion des événements/alertes"

    ''' <summary>
    ''' Finds what the mouse is over. First it looks for the first section whose abscissa is within
    ''' SphereAttractX, then the nearest of the upper circle, lower circle and handle within
    ''' SphereAttractY. If no section matches, it tests the spacing labels. Any exception leaves the
    ''' values set so far.
    ''' </summary>
    Private Sub WhereIsTheMouse()
        '
        'Objectif: Indiquer si la souris 
        '

        'Import: variables de position souris:
        '   xsouris, ysouris: 

        'Export:    Variables de Maintien intelligent:
        '       - iCompM: indique le maintien sur lequel se trouve la souris.
        '       - PCompM: indique l'élement touché d'un maintien.

        iPoigneeM = -1
        iCotation = -1

        Dim dP, dI, dS, FLOU, Y0 As Double

        Dim lFound As Boolean
        Dim i1 As Int16
        Dim y1, yI, d1, dCote As Single

        Try
            If MaintienLocal.lContinu Then
                Exit Try
            End If

            xReel = CSng(xUnivers(MyParAff, xSouris))
            yReel = CSng(yUnivers(MyParAff, ySouris))

            If lCourbe Then
                CoordonneesPolaires(xReel, yReel)
            End If

            'Calcul de Mode Section Sup
            lFound = False
            i1 = -1
            ' Sections are scanned in index order, so when two are within range the lower index is
            ' taken.
            Do While i1 < MaintienLocal.nbSectMaintenues - 1 And Not lFound
                i1 = i1 + 1
                lFound = (Math.Abs(MaintienLocal.xSections(i1) - xReel) <= SphereAttractX)
            Loop

            If lFound Then 'Si la souris est sur l'axe d'un maintien.

                'On vérifie que la souris 'sur' un élément d'une poignée...
                y1 = yPoigSup(i1)
                yI = yPoigInf(i1)
                Y0 = yPoignee(i1)
                dS = Math.Abs(yReel - y1)
                dI = Math.Abs(yReel - yI)
                dP = Math.Abs(yReel - Y0)
                FLOU = Math.Min(dS, dI)
                FLOU = Math.Min(FLOU, dP)

                If FLOU = dI And dI <= SphereAttractY Then
                    iCompM = i1
                    PCompM = enu_PointSouris.Inf
                ElseIf FLOU = dS And dS <= SphereAttractY Then
                    iCompM = i1
                    PCompM = enu_PointSouris.Sup
                ElseIf FLOU = dP And dP <= SphereAttractY Then
                    ' Handles exist only on interior sections; the supports' middles are not grab
                    ' targets.
                    If i1 > 0 And i1 < MaintienLocal.nbSectMaintenues - 1 Then
                        iCompM = i1
                        PCompM = enu_PointSouris.Poignee
                        iPoigneeM = i1
                    Else
                        iCompM = -1
                    End If
                Else
                    iCompM = -1 'la souris n'est pas localisée sur un elt de la poignee
                End If 'iCompM <> -1

            Else

                iCompM = -1 'la souris n'est pas localisée sur un elt de la poignee

                'Recherche dans le cas ou on est pas sur un maintien
                If MaintienLocal.nbSectMaintenues > 2 Then

                    ' The label band is centred half a text height above yCotation and is one text
                    ' height wide each way. A label is hit within four times SphereAttractX along
                    ' the beam.
                    d1 = yCotation + EpCotation / 2 / MyParAff.CRed
                    dCote = EpCotation / MyParAff.CRed

                    'Calcul de section sup

                    lFound = False

                    i1 = -1
                    Do While i1 < MaintienLocal.nbSectMaintenues - 2 And Not lFound

                        i1 = i1 + 1

                        lFound = (Math.Abs(yReel - d1) < dCote And (Math.Abs(xCotations(i1) - xReel)) < 4 * SphereAttractX)

                    Loop

                    If lFound Then
                        iCotation = i1
                    End If

                End If
            End If 'Test de recherche de proximite de maintien

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Must be called whenever the section count changes, so that the three handle arrays match
    ''' nbSectMaintenues before WhereIsTheMouse indexes them.
    ''' </summary>
    Private Sub ReInitPoignees()
        '
        'Objectif: Dimensionner les positions du maintien dans iMaintien
        '
        'Export: 
        '       - yPoigInf: ordonnee du fond du maintien
        '       - yPOigSup: Ordonnée du haut du maintien
        '       - yPoignee: ordonnée du milieu 
        '

        ReDim yPoigSup(MaintienLocal.nbSectMaintenues - 1)
        ReDim yPoigInf(MaintienLocal.nbSectMaintenues - 1)
        ReDim yPoignee(MaintienLocal.nbSectMaintenues - 1)

        CalculYPoignees()

    End Sub

    ''' <summary>
    ''' Straight beam: the lower target is the bottom fibre at each section, the upper target adds
    ''' the local height, and the handle is their midpoint. Curved beam: the targets are the
    ''' intrados, extrados and neutral radii, compared with the polar radius of the mouse.
    ''' </summary>
    Private Sub CalculYPoignees()
        Dim BasCourbure, SommetCourbure As Single

        Dim NbSect As Integer

        If lCourbe Then
            BasCourbure = tabPoutres(iPoutreEnCours).RayCourbe - tabPoutres(iPoutreEnCours).HMembInfOri
            SommetCourbure = tabPoutres(iPoutreEnCours).RayCourbe + tabPoutres(iPoutreEnCours).HauteurOri - tabPoutres(iPoutreEnCours).HMembInfOri
            For NbSect = 0 To MaintienLocal.nbSectMaintenues - 1
                yPoigInf(NbSect) = BasCourbure
                yPoigSup(NbSect) = SommetCourbure
                yPoignee(NbSect) = tabPoutres(iPoutreEnCours).RayCourbe
            Next NbSect

        Else
            For NbSect = 0 To MaintienLocal.nbSectMaintenues - 1
                yPoigInf(NbSect) = CSng(tabPoutres(iPoutreEnCours).YFibreInferieure(MaintienLocal.xSections(NbSect)))
                yPoigSup(NbSect) = CSng(yPoigInf(NbSect) + tabPoutres(iPoutreEnCours).HauteurPoutre(MaintienLocal.xSections(NbSect)))
                yPoignee(NbSect) = (yPoigInf(NbSect) + yPoigSup(NbSect)) / 2
            Next NbSect

        End If

    End Sub

#End Region

#Region "EDITION DES COTES DU GRIL"
    ''' <summary>
    ''' Applies the value checked in txt_Cotation_TextChanged. lFermetureImposee closes the box even
    ''' when the value is invalid, and suppresses the error message.
    ''' </summary>
    Private Sub GestionSaisieCotation(ByVal lFermetureImposee As Boolean)
        Dim lDisplayError As Boolean = (Not lFermetureImposee)

        Select Case iSaisie

            Case Enu_ValidationValeur.Succes
                Dim i, iRef As Integer
                Dim DeltaMoy, Xmoy As Single
                If lCourbe Then
                    If lReferenceG Then
                        ' The typed length is converted to the internal unit, then to an angle by
                        ' dividing by the radius.
                        MaintienLocal.xSections(iEditCot + 1) = MaintienLocal.xSections(iEditCot) + xSaisie * kUnitLongueur(CInt(indUnitLongueur)) / tabPoutres(iPoutreEnCours).RayCourbe

                        If iCotation < MaintienLocal.nbSectMaintenues - 2 Then
                            If MaintienLocal.xSections(iEditCot + 2) < MaintienLocal.xSections(iEditCot + 1) + dSpaceMini / tabPoutres(iPoutreEnCours).RayCourbe Then
                                iRef = MaintienLocal.nbSectMaintenues - 3 - iEditCot
                                ' If the next section is now too close, the sections after the
                                ' edited one are spread evenly up to the last section's angle.
                                DeltaMoy = (MaintienLocal.xSections(MaintienLocal.nbSectMaintenues - 1) - MaintienLocal.xSections(iEditCot + 1)) / (iRef + 1)
                                For i = 1 To iRef
                                    MaintienLocal.xSections(iEditCot + 1 + i) = MaintienLocal.xSections(iEditCot + 1) + i * DeltaMoy
                                Next i
                            End If
                        End If


                    Else

                        MaintienLocal.xSections(iEditCot + 1) = MaintienLocal.xSections(iEditCot + 2) - xSaisie * kUnitLongueur(CInt(indUnitLongueur)) / tabPoutres(iPoutreEnCours).RayCourbe
                        ' If the previous section is now too close, sections 1 to k are spread
                        ' evenly from the first section's angle.
                        If iEditCot > 0 Then
                            If MaintienLocal.xSections(iEditCot) > MaintienLocal.xSections(iEditCot + 1) - dSpaceMini / tabPoutres(iPoutreEnCours).RayCourbe Then
                                iRef = iEditCot
                                DeltaMoy = (MaintienLocal.xSections(iEditCot + 1) - MaintienLocal.xSections(0)) / (iRef + 1)
                                For i = 1 To iRef
                                    MaintienLocal.xSections(i) = MaintienLocal.xSections(0) + i * DeltaMoy
                                Next i
                            End If
                        End If
                    End If

                Else
                    If lReferenceG Then
                        ' Left reference: the section after the spacing moves to previous + value.
                        ' Example: sections 0, 2, 5, 8, 10 and spacing 1 set to 5.9 put section 2
                        ' at 7.9.
                        MaintienLocal.xSections(iEditCot + 1) = MaintienLocal.xSections(iEditCot) + xSaisie * kUnitLongueur(CInt(indUnitLongueur))

                        If iEditCot < MaintienLocal.nbSectMaintenues - 2 Then

                            ' Section 3 at 8 is now within 0.333 of 7.9, so sections 3 onward are
                            ' spread evenly: iRef = 1, step (10 - 7.9)/2 = 1.05, and section 3
                            ' moves to 8.95.
                            If MaintienLocal.xSections(iEditCot + 2) < MaintienLocal.xSections(iEditCot + 1) + dSpaceMini Then

                                iRef = MaintienLocal.nbSectMaintenues - 3 - iEditCot 'ex: avant iEditCot++, =2-1-1=0   nbSM=2;iEC=0
                                Xmoy = (tabPoutres(iPoutreEnCours).PorteeH - MaintienLocal.xSections(iEditCot + 1)) / (iRef + 1) 'nbSM=3;iEC=1
                                For i = 1 To iRef
                                    MaintienLocal.xSections(iEditCot + 1 + i) = MaintienLocal.xSections(iEditCot + 1) + i * Xmoy
                                Next i
                            End If
                        End If
                    Else
                        ' Right reference: the section before the spacing moves to next - value.
                        ' If its left neighbour becomes too close, sections 1 to k are spread
                        ' evenly from 0. Example: sections 0, 2, 5, 10 with k = 1 and value 8.5
                        ' put section 2 at 1.5, then section 1 at 0.75.
                        MaintienLocal.xSections(iEditCot + 1) = MaintienLocal.xSections(iEditCot + 2) - xSaisie * kUnitLongueur(CInt(indUnitLongueur))
                        If iEditCot > 0 Then
                            If MaintienLocal.xSections(iEditCot) > MaintienLocal.xSections(iEditCot + 1) - dSpaceMini Then
                                iRef = iEditCot
                                Xmoy = MaintienLocal.xSections(iEditCot + 1) / (iRef + 1) 'nbSM=3;iEC=1
                                For i = 1 To iRef
                                    MaintienLocal.xSections(i) = i * Xmoy
                                Next i
                            End If
                        End If

                    End If

                End If

                Me.img_Main.Invalidate()

            Case Enu_ValidationValeur.ErrValeur
                ' Errors are shown only for an unforced close; the box then stays open for
                ' correction.
                If lDisplayError Then Me.err_Cotation.SetError(Me.txt_Cotation, BlocMessage("ERRVALEUR"))
            Case Enu_ValidationValeur.ErrValNum
                If lDisplayError Then Me.err_Cotation.SetError(Me.txt_Cotation, BlocMessage("ERRVALNUM"))
            Case Enu_ValidationValeur.ErrVal_HLim0, Enu_ValidationValeur.ErrVal_HLim1
                Dim strMessage As String
                If lDisplayError Then
                    strMessage = BlocMessage("ERRVALHLIM") & " : " & GetStringNoUnit(xSMin, Enu_TypeVariable.Longueur) & " < x < " & GetString(xSMax, Enu_TypeVariable.Longueur)
                    Me.err_Cotation.SetError(Me.txt_Cotation, strMessage)
                End If

        End Select

        ' A successful value or a forced close hides the box. An invalid unforced entry keeps it
        ' open.
        If lFermetureImposee Or iSaisie = Enu_ValidationValeur.Succes Then
            Me.txt_Cotation.Visible = False
            lEdit = False
        End If
    End Sub

    ''' <summary>
    ''' Return applies the value without forcing a close. Escape discards it and leaves the sections
    ''' unchanged.
    ''' </summary>
    Private Sub txt_Cotation_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_Cotation.KeyPress
        Select Case e.KeyChar
            Case Chr(Keys.Return)
                GestionSaisieCotation(False)
            Case Chr(Keys.Escape)
                lEdit = False
                Me.txt_Cotation.Visible = False
        End Select
    End Sub

    Private Sub txt_Cotation_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_Cotation.TextChanged

        ' The bounds are divided by the unit factor so they are in the same unit as the typed
        ' value. The result is only stored here and applied on Return or on the next forced close.
        Me.iSaisie = ValideSaisieTextBox(Me.txt_Cotation, True, xSMin / kUnitLongueur(CInt(indUnitLongueur)), True, xSMax / kUnitLongueur(CInt(indUnitLongueur)), xSaisie)

        If iSaisie = Enu_ValidationValeur.Succes Then
            Me.txt_Cotation.ForeColor = Color.Black
            Me.err_Cotation.SetError(Me.txt_Cotation, "")
        Else
            Me.txt_Cotation.ForeColor = Color.Red
        End If

    End Sub

    ''' <summary>
    ''' Selects the whole text on entry, so typing replaces the current spacing.
    ''' </summary>
    Private Sub GestionEnterTextBox(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_Cotation.Enter
        sender.HideSelection = False
        sender.selectall()
    End Sub

    Private Sub GestionExitTextBox(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_Cotation.Leave
        sender.HideSelection = True
    End Sub

#End Region

End Class
