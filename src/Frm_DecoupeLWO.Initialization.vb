#Region "Imports directives"
Option Strict On
Option Explicit On
Option Infer Off

Imports System.Math
Imports LorlaZo.Cls_Ouverture

#End Region

Partial Public Class Frm_DecoupeLWO
    Inherits System.Windows.Forms.Form

#Region "Routines de la classe form : chargement et dechargement"
    ''' <summary>
    ''' GestionLangue must run before InitialisationFenetre for three reasons. It reads the caller's
    ''' iComWnd before that value is overwritten with Annuler. It also fills str_Circular,
    ''' str_Rectangular and str_Unites, which RemplirComboShape and MAJ_AffichageUnites then
    ''' display.
    ''' </summary>
    Private Sub Frm_DecoupeLWO_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        GestionLangue()
        InitialisationFenetre()
    End Sub

    ''' <summary>Mise en langue de la fenêtre</summary>
    Private Sub GestionLangue()
        Dim mdcLang As cls_LinesOfFile
        Dim Lecture As Dictionary(Of String, String)

        ' The keyed texts of this window's block are gathered into Lecture, and every caption
        ' below looks its text up by key.
        mdcLang = New cls_LinesOfFile(FileACB.Langue, "#FRMDECOUPELWO")
        Lecture = New Dictionary(Of String, String)
        mdcLang.CreationBloc(Lecture)

        ' A key missing from the block makes the Dictionary indexer throw, so every assignment
        ' after that key is skipped and those controls keep their designer text.
        Try
            ' Récupérations des libellés
            Me.Text = Lecture("TITLE")
            cmd_Valider.Text = Lecture("OK")
            cmd_Annuler.Text = Lecture("CANCEL")
            cmd_Precedent.Text = "< " & Lecture("PREVIOUS")
            ' The Next and OK texts are kept in fields rather than assigned straight away, because
            ' the validate button takes one of them depending on how the window was opened.
            strNext = Lecture("NEXT") & " >"
            strOk = Lecture("OK")

            ' Pan_Dupplique
            cmd_DupOK.Text = Lecture("OK")
            cmd_DupCancel.Text = Lecture("CANCEL")

            ' Barre d'outils
            ToolStrip_Magnetik.ToolTipText = Lecture("TTIPMAGNETIK")
            ToolStrip_RepGauche.ToolTipText = Lecture("TTIPSPLEFT")
            ToolStrip_RepDroite.ToolTipText = Lecture("TTIPSPRIGHT")
            ToolStrip_Ajoute.ToolTipText = Lecture("TTIPADDOPENING")
            ToolStrip_AjouteRectangulaire.ToolTipText = Lecture("TTIPADDOPENINGR")
            ToolStrip_Modify.ToolTipText = Lecture("TTIPMODIFYO")
            ToolStrip_Supprime.ToolTipText = Lecture("TTIPREMOVE")
            ToolStrip_SupprimeTous.ToolTipText = Lecture("TTIPREMOVEALL")
            ToolStrip_Unselect.ToolTipText = Lecture("TTIPUNSELECT")
            ToolStrip_SelectNext.ToolTipText = Lecture("TTIPSELECTNEXT")
            ToolStrip_SelectPrevious.ToolTipText = Lecture("TTIPSELECTPREV")
            ToolStrip_SelectFirst.ToolTipText = Lecture("TTIPSELECTFIRST")
            ToolStrip_SelectLast.ToolTipText = Lecture("TTIPSELECTLAST")
            ToolStrip_BtnAfficheDimensions.ToolTipText = Lecture("TTIPDISPLAYDIM")
            ToolStrip_BtnAfficheEntraxes.ToolTipText = Lecture("TTIPDSPSPACAX")
            ToolStrip_BtnAfficheMontants.ToolTipText = Lecture("TTIPDSPSPACOP")
            ToolStrip_DupplicateG.ToolTipText = Lecture("TTIPDUPLEFT")
            ToolStrip_DupplicateD.ToolTipText = Lecture("TTIPDUPRIGHT")
            ToolStrip_RepeterDup.ToolTipText = Lecture("TTIPREPEATDUP")

            ' Pan Infos
            etq_Excentrement.Text = Lecture("EXCENTRICITY")
            etq_Largeur.Text = Lecture("WIDTH")
            etq_HauteurDiametre.Text = Lecture("DIAMETER")
            ' Both the diameter and height texts are kept in fields, while etq_HauteurDiametre
            ' starts with the diameter text.
            strDiametre = Lecture("DIAMETER")
            strHauteur = Lecture("HEIGHT")
            etq_xPos.Text = Lecture("LOCATIONX")
            etq_Shape.Text = Lecture("SHAPE")
            str_Circular = Lecture("CIRCULAR")
            str_Rectangular = Lecture("RECTANGULAR")
            str_Unites = Lecture("UNITS")

            ' Pan_Ouverture
            cmd_OuvAnnuler.Text = Lecture("CANCEL")
            cmd_OuvAppliquer.Text = Lecture("APPLY")
            str_OuvModifie = Lecture("OPENMODIFY")
            str_OuvNew = Lecture("OPENDEFINE")
            str_OuvDiametre = Lecture("OPENDIAMETER")
            str_OuvLargeur = Lecture("OPENWIDTH")
            str_OuvHauteur = Lecture("OPENHEIGHT")
            str_OuvPosition = Lecture("OPENLOC")
            str_OuvExcentricite = Lecture("OPENEXC")

            ' Toolbar
            ToolStrip_EtqUnit.Text = Lecture("UNITS2")
            ToolStrip_EtqSingulier.Text = Lecture("SINGULAR")

            ' étiquettes d'information
            etq_SaisieDeltaX.Text = Lecture("DELTAX")

            ' Help
            etq_Help.Text = Lecture("HELP")
            etq_ContenuHelp1.Text = Lecture("HELP1")
            etq_ContenuHelp2.Text = Lecture("HELP2")
            etq_ContenuHelp3.Text = Lecture("HELP4") ' 07/02/2017 passage 4 à 3
            ' The fourth help label is emptied, but its width still takes part in the help panel
            ' width computed in InitialisationFenetre.
            etq_ContenuHelp4.Text = ""

            ' Spy
            str_Confirm = Lecture("CONFIRMREMALL")
        Catch ex As Exception
            ' The error is reported once and the method carries on, so the validate button text
            ' below is still set.
            GestionErreursACB(Me.Name, "Gestion Langue", "Problème dans la lecture des champs langue")
        End Try

        ' iComWnd still holds the caller's value here. Nulle means the window stands alone and
        ' gets OK; any other value means a wizard step and gets "Next >".
        If iComWnd = Enu_Fenetre.Nulle Then cmd_Valider.Text = strOk Else cmd_Valider.Text = strNext

        grp_Draw.Text = ""
    End Sub

    Private Sub InitialisationFenetre()
        ' lBuild stays True for the whole setup and is cleared only on the last line of this
        ' method.
        lBuild = True

        Me.Icon = Frm_LorlaZo.Icon


        ' Le bouton valider est-il utilisé pour un autre module
        lWizard = (iComWnd <> Enu_Fenetre.Nulle)
        ' lWizard is captured before the reset. After it, iComWnd keeps Annuler unless a button
        ' handler such as cmd_Precedent_Click replaces it before closing.
        iComWnd = Enu_Fenetre.Annuler

        ' Initialisation des contrôles utilisés pour Debuggage
        cmd_Precedent.Visible = lWizard
        etq_Espion.Visible = False
        etq_Spy.Visible = False
        txt_Cotation.Visible = False
        Pan_Ouverture.Visible = False
        etq_Information.Visible = False

        ' Initialisation des providers
        PrepareErrorProviders()

        ' Initialisation des couleurs
        etq_Unites.BackColor = ToolsMain.BackColor

        ' Help initialisation
        etq_Help.Left = CInt(img_SpecialBtn.Left - img_SpecialBtn.Width / 2 - etq_Help.Width)
        etq_Help.Top = CInt(img_SpecialBtn.Top + (img_SpecialBtn.Height - etq_Help.Height) / 2)
        Dim fMaxWidth As Single = max(etq_ContenuHelp1.Width, etq_ContenuHelp2.Width)
        fMaxWidth = max(fMaxWidth, max(etq_ContenuHelp3.Width, etq_ContenuHelp4.Width))
        ' The panel is as wide as the widest help label plus the first label's left margin on both
        ' sides. A widest label of 180 with a margin of 8 gives 196.
        Pan_Help.Width = CInt(fMaxWidth + etq_ContenuHelp1.Left * 2)
        Pan_Help.Visible = lShowHelp

        ' Pan PanDupplique
        Pan_Dupplique.Visible = False


        ' Initialisation des controles

        ' Combo d'unites
        ToolStrip_CmbUnites.Items.Clear()
        ToolStrip_CmbUnites.Items.Add("m")
        ToolStrip_CmbUnites.Items.Add("cm")
        ToolStrip_CmbUnites.Items.Add("mm")
        ' Items are added in the order m, cm, mm because CInt(indUnitLocal) is used as the index
        ' here and into tabUnitLongueur, so the two lists must stay aligned.
        ToolStrip_CmbUnites.SelectedIndex = CInt(indUnitLocal)
        ToolStrip_CmbUnites.Width = 50

        ' Magnetisation
        ToolStrip_RepGauche.Visible = False
        ToolStrip_RepDroite.Visible = False

        ToolStrip_CmbSingulier.Items.Clear()
        Dim j As Integer
        Dim i As Integer
        ' One combo entry is added per value of tabSingular, in array order.
        For j = 0 To tabSingular.GetUpperBound(0)
            ToolStrip_CmbSingulier.Items.Add(CStr(tabSingular(j)))
        Next
        ToolStrip_CmbSingulier.Text = CStr(nbSingular)

        'Initialisation des variables
        MyBeam.TransfertFrom(tabPoutres(iPoutreEnCours))
        nbOuv = MyBeam.Ouvertures.Count

        ' Création d'un tableau de sauvegarde
        If nbOuv > 0 Then
            ReDim MyOuv(nbOuv - 1)

            For i = 0 To nbOuv - 1
                ' Circular openings are rebuilt from their diameter. Rectangular ones are rebuilt
                ' from width and height and also copy RaidissageLongi and Raidisseur.
                Select Case MyBeam.Ouvertures(i).Shape
                    Case Enu_Shape.OUVERTURECIRCULAIRE
                        MyOuv(i) = New Cls_Ouverture(CDbl(MyBeam.Ouvertures(i).Diametre), MyBeam.Ouvertures(i).xPos, MyBeam.Ouvertures(i).yPos)
                    Case Enu_Shape.OUVERTURERECTANGULAIRE
                        MyOuv(i) = New Cls_Ouverture(MyBeam.Ouvertures(i).Largeur, MyBeam.Ouvertures(i).Hauteur, MyBeam.Ouvertures(i).xPos, MyBeam.Ouvertures(i).yPos)
                        MyOuv(i).RaidissageLongi = MyBeam.Ouvertures(i).RaidissageLongi
                        MyOuv(i).Raidisseur = MyBeam.Ouvertures(i).Raidisseur
                End Select
            Next i

        End If

        ' The list is cleared only after the snapshot is taken, so from here on the existing
        ' openings are held in MyOuv alone.
        MyBeam.Ouvertures.Clear()
        InitialiseConflits()
        MAJ_BarreOutils()

        MAJ_AffichageUnites()
        PositionInfoUnites()
        MAJ_ToolbarSelectedOuv()

        MyFont = New Font("Arial", 8, FontStyle.Bold)
        ' txt_Cotation is hidden, and only its background colour is used here to fill MyBrushFond.
        ColorTextBox = txt_Cotation.BackColor
        MyBrushFond = New SolidBrush(ColorTextBox)

        'initialisation des points singuliers
        InitialisePointsSinguliers()

        RemplirComboShape()
        RemplirUnitesPan()
        lBuild = False
    End Sub

    Private Sub MAJ_BarreOutils()
        ' Both position buttons are driven from the single flag lRepGauche, so exactly one of them
        ' shows as checked.
        ToolStrip_RepDroite.Checked = (Not lRepGauche)
        ToolStrip_RepGauche.Checked = lRepGauche
        ToolStrip_Magnetik.Checked = lSingulier

        ToolStrip_BtnAfficheDimensions.Checked = lAffDimensions
        ToolStrip_BtnAfficheEntraxes.Checked = lAffEntraxes
        ToolStrip_BtnAfficheMontants.Checked = lAffMontants

    End Sub

    Private Sub InitialisePointsSinguliers()
        Dim i As Integer

        ' The span PorteeH is split into nbSingular equal parts, and the interior division points
        ' are stored. With nbSingular = 4 and PorteeH = 6, Interval is 6 / 4 = 1.5, and
        ' xPoints(0..2) become 1.5, 3 and 4.5.
        nbPoints = nbSingular - 1
        ReDim xPoints(nbPoints)

        Dim Interval As Double = MyBeam.PorteeH / (nbPoints + 1)

        ' The loop fills indices 0 to nbPoints - 1, while ReDim made the array nbPoints + 1 long.
        For i = 0 To nbPoints - 1
            xPoints(i) = (i + 1) * Interval
        Next

    End Sub

    Private Sub RemplirComboShape()
        ' Circular is added first and Rectangular second, so the selected index of cmb_Shape
        ' follows that order.
        cmb_Shape.Items.Clear()
        cmb_Shape.Items.Add(str_Circular)
        cmb_Shape.Items.Add(str_Rectangular)
    End Sub

    Private Sub RemplirUnitesPan()
        ' All four fields of the opening panel show the same length unit, taken from the same
        ' index as the unit combo.
        etq_Unit_xPos.Text = tabUnitLongueur(CInt(indUnitLocal))
        etq_UnitExcentricite.Text = tabUnitLongueur(CInt(indUnitLocal))
        etq_UnitLargeur.Text = tabUnitLongueur(CInt(indUnitLocal))
        etq_UnitHauteurDiametre.Text = tabUnitLongueur(CInt(indUnitLocal))
    End Sub

    Private Sub MAJ_AffichageUnites()
        etq_Unites.Text = str_Unites & " " & tabUnitLongueur(CInt(indUnitLocal))
    End Sub

    Private Sub PositionInfoUnites()
        ' The label is centred horizontally in the drawing area and is positioned after
        ' MAJ_AffichageUnites so that the current text's width is used.
        etq_Unites.Left = CInt((img_Dessin.ClientRectangle.Width - etq_Unites.Width) / 2)
    End Sub

    Private Sub PositionInfoSaisie()
        ' The information label is centred horizontally in the drawing area, in the same way as
        ' etq_Unites.
        etq_Information.Left = CInt((img_Dessin.ClientRectangle.Width - etq_Information.Width) / 2)
    End Sub

    Private Sub PrepareErrorProviders()
        ' Each of the four error providers puts its icon to the right of its own text box, with a
        ' 2-pixel gap and no blinking.
        Err_PanExcent.SetIconAlignment(txt_Excentrement, ErrorIconAlignment.MiddleRight)
        Err_PanExcent.SetIconPadding(txt_Excentrement, 2)
        Err_PanExcent.BlinkStyle = ErrorBlinkStyle.NeverBlink

        Err_PanHD.SetIconAlignment(txt_HauteurDiametre, ErrorIconAlignment.MiddleRight)
        Err_PanHD.SetIconPadding(txt_HauteurDiametre, 2)
        Err_PanHD.BlinkStyle = ErrorBlinkStyle.NeverBlink

        Err_PanXpos.SetIconAlignment(txt_xPos, ErrorIconAlignment.MiddleRight)
        Err_PanXpos.SetIconPadding(txt_xPos, 2)
        Err_PanXpos.BlinkStyle = ErrorBlinkStyle.NeverBlink

        Err_PanLargeur.SetIconAlignment(txt_Largeur, ErrorIconAlignment.MiddleRight)
        Err_PanLargeur.SetIconPadding(txt_Largeur, 2)
        Err_PanLargeur.BlinkStyle = ErrorBlinkStyle.NeverBlink

    End Sub

#End Region

#Region "Routines Boutons"

    Private Sub cmd_Precedent_Click(sender As Object, e As EventArgs) Handles cmd_Precedent.Click
        Dim lModifie As Boolean

        ' If the entry does not validate, nothing is transferred and the window stays open.
        If ValideSaisie() Then
            ' lModifie starts False and is filled by TransfertSaisie. The beam is marked as
            ' modified and its opening stiffeners are reinitialised only when the entry changed
            ' something.
            TransfertSaisie(lModifie)
            If lModifie Then
                tabPoutres(iPoutreEnCours).EstModifiee()
                Mod_RoutinesLWO.InitialiseRaidsOuverturesLWO(tabPoutres(iPoutreEnCours))
            End If

            ' Setting Section before closing tells the caller to go back to the previous step
            ' instead of treating the close as a cancel.
            iComWnd = Enu_Fenetre.Section
            Me.Close()
        End If

    End Sub

    ''' <summary>
    ''' The handler does nothing itself, so iComWnd keeps the Annuler value it was given during
    ''' initialisation.
    ''' </summary>
    Private Sub cmd_Annuler_Click(sender As Object, e As EventArgs) Handles cmd_Annuler.Click
        ' Rien

    End Sub

#End Region

End Class
