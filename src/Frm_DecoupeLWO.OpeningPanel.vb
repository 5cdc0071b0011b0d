Imports System.Drawing.Drawing2D

Partial Public Class Frm_DecoupeLWO
    Inherits System.Windows.Forms.Form

    'Macro page form -------------------------------------------------------------------

    'Données ---------------------------------------------------------------------------

    'Object graphic --------------------------------------------------------------------

    'Variables d’états booléennes ------------------------------------------------------

    ''' <summary>
    ''' Divisor for tick length in DrawSingulier: ticks are one tenth of the height between the
    ''' lower flange and the upper flange.
    ''' </summary>
    Private Const MARGEECRAN As Single = 10

    'Gestion duplication  -------------------------------------------------------------------


#Region "Routine MAJ Panel Gestion ouverture"

    ''' <summary>
    ''' Writes the working openings into the beam; only when TransfertSaisie reports a difference is
    ''' the beam marked modified and its opening stiffeners reset, and this reset runs after the
    ''' copy so it acts on the new openings.
    ''' </summary>
    Private Sub cmd_Valider_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Valider.Click
        Dim lModif As Boolean

        If ValideSaisie() Then
            ' The beam's openings are rebuilt from MyOuv even when nothing differs; lModif only
            ' gates the modified flag and the stiffener reset.
            TransfertSaisie(lModif)
            If lModif Then
                '---- Gestion MODIFICATION
                tabPoutres(iPoutreEnCours).EstModifiee()

                '---- Remise à zero Raidisseur Longi et Vertical
                InitialiseRaidsOuverturesLWO(tabPoutres(iPoutreEnCours))

            End If
            ' In wizard mode the next window depends on the beam type: slab beams go to the slab
            ' window, all others to the restraints window. The cells window is for cellular beams
            ' (it wants at least 4 unfilled openings and the toolbar hides it for these beams).
            If lWizard Then
                'Affectation ToolBar
                If tabPoutres(iPoutreEnCours).Type = Cls_Beam.Enu_TypeBeam.LWOMixte Then
                    iComWnd = Enu_Fenetre.Dalle
                Else
                    iComWnd = Enu_Fenetre.MaintienLateral
                End If
            Else
                iComWnd = Enu_Fenetre.Nulle
            End If
            Me.Close()
        End If

    End Sub

    Private Function ValideSaisie() As Boolean

        Return True

    End Function

    ''' <summary>
    ''' First compares MyOuv with the beam's openings slot by slot: count, then shape, then x and y,
    ''' then the dimensions that matter for that shape, stopping at the first difference. Then it
    ''' clears the beam's openings and rebuilds them. Because the comparison is by slot, the same
    ''' openings in another order count as modified. Example: the beam has 2 openings and nbOuv is
    ''' 3, so lModif is True without any per-slot check.
    ''' </summary>
    Private Sub TransfertSaisie(ByRef lModif As Boolean)
        Dim i As Integer

        lModif = False
        '--- Verification modification
        If nbOuv <> tabPoutres(iPoutreEnCours).Ouvertures.Count Then
            lModif = True
        Else
            ' Starting at -1 and incrementing first visits slots 0 to nbOuv-1; with nbOuv equal to
            ' 0, the exit test is already true, so two empty lists count as unchanged.
            i = -1
            Do Until lModif Or i >= nbOuv - 1
                i = i + 1
                ' Shape is compared first, so the dimension check below only compares the fields
                ' that the shape uses.
                If tabPoutres(iPoutreEnCours).Ouvertures(i).Shape <> MyOuv(i).Shape Then
                    lModif = True
                Else
                    '--- Verification identité de positionnement
                    If tabPoutres(iPoutreEnCours).Ouvertures(i).xPos <> MyOuv(i).xPos Or _
                        tabPoutres(iPoutreEnCours).Ouvertures(i).yPos <> MyOuv(i).yPos Then
                        lModif = True
                    Else
                        '--- Verification identité de dimension
                        Select Case MyOuv(i).Shape
                            Case Cls_Ouverture.Enu_Shape.OUVERTURECIRCULAIRE
                                If tabPoutres(iPoutreEnCours).Ouvertures(i).Diametre <> MyOuv(i).Diametre Then
                                    lModif = True
                                    Exit Select
                                End If

                            Case Cls_Ouverture.Enu_Shape.OUVERTURERECTANGULAIRE
                                If tabPoutres(iPoutreEnCours).Ouvertures(i).Largeur <> MyOuv(i).Largeur Then
                                    lModif = True
                                    Exit Select
                                End If
                                If tabPoutres(iPoutreEnCours).Ouvertures(i).Hauteur <> MyOuv(i).Hauteur Then
                                    lModif = True
                                    Exit Select
                                End If

                        End Select
                    End If
                End If
            Loop
        End If

        '---- Effacement table existante
        tabPoutres(iPoutreEnCours).Ouvertures.Clear()

        '----- Ajout ouvertures 
        For i = 0 To nbOuv - 1
            ' Each opening is rebuilt with the constructor for its shape, so the beam receives
            ' only diameter, or width and height, plus position; stiffener settings are copied for
            ' rectangular openings only.
            Select Case MyOuv(i).Shape
                Case Cls_Ouverture.Enu_Shape.OUVERTURECIRCULAIRE
                    tabPoutres(iPoutreEnCours).Ouvertures.Add(i, New Cls_Ouverture(MyOuv(i).Diametre, MyOuv(i).xPos, MyOuv(i).yPos))

                Case Cls_Ouverture.Enu_Shape.OUVERTURERECTANGULAIRE
                    tabPoutres(iPoutreEnCours).Ouvertures.Add(i, New Cls_Ouverture(MyOuv(i).Largeur, MyOuv(i).Hauteur, MyOuv(i).xPos, MyOuv(i).yPos))
                    '---- Gestion RAIDISSEUR
                    tabPoutres(iPoutreEnCours).Ouvertures(i).RaidissageLongi = MyOuv(i).RaidissageLongi
                    ' These copied stiffener values are reset afterwards by
                    ' InitialiseRaidsOuverturesLWO when cmd_Valider_Click finds a difference.
                    tabPoutres(iPoutreEnCours).Ouvertures(i).Raidisseur = MyOuv(i).Raidisseur

            End Select
        Next i

    End Sub


    ''' <summary>
    ''' Places the entry panel. When editing, it sits beside the selected opening on the side toward
    ''' mid-span, with a gap of a fifth of HauteurOri. A new opening gets a horizontally centred
    ''' panel. Vertically it is always centred. Example: PorteeH 10000, xPos 3000, Largeur 600,
    ''' HauteurOri 500: a is 100, and the left edge is at the screen x of 3000+300+100 = 3400.
    ''' </summary>
    Private Sub PositionnePan()
        Dim a As Double
        Dim lHT As Single
        Dim lLZ As Single

        lHT = Me.ClientSize.Height
        lLZ = Me.ClientSize.Width

        a = MyBeam.HauteurOri / 5

        If lModify Then
            Dim Indice As Integer
            Dim xPos As Double

            'Determine coté Ouverture
            Indice = SelectedCells(0)
            xPos = MyOuv(Indice).xPos
            ' An opening in the left half gets the panel on its right, with the panel's left edge
            ' past the opening; otherwise the panel's right edge sits before the opening's left
            ' side.
            If xPos < MyBeam.PorteeH / 2 Then
                Pan_Ouverture.Left = xEcran(MyParAff, xPos + MyOuv(Indice).Largeur / 2 + a)
            Else
                Pan_Ouverture.Left = xEcran(MyParAff, xPos - MyOuv(Indice).Largeur / 2 - a) - Pan_Ouverture.Width
            End If
        Else
            Pan_Ouverture.Left = (lLZ - Pan_Ouverture.Width) / 2
        End If
        Pan_Ouverture.Top = (lHT - Pan_Ouverture.Height) / 2

    End Sub

    ''' <summary>
    ''' Cancelling only hides the panel; MyOuv and the drawing are left unchanged.
    ''' </summary>
    Private Sub cmd_OuvAnnuler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_OuvAnnuler.Click

        'Effacement panel ouverture
        Pan_Ouverture.Visible = False

        'Reaffichage 
        etq_Information.Visible = False
        ToolsMain.Enabled = True

    End Sub

    ''' <summary>
    ''' Checks the panel fields, converts them to internal units, and either overwrites the selected
    ''' opening or appends a new one. It then re-sorts by position, recomputes conflicts and
    ''' repaints. Eccentricity is measured from HMembInfExt, so yPos is HMembInfExt plus the entered
    ''' value. The information label is hidden whether or not validation succeeds.
    ''' </summary>
    Private Sub cmd_OuvAppliquer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_OuvAppliquer.Click
        Dim xPos As Double                                    'Double xPos
        Dim Excentricite As Double                            'Double excentricité ouverture
        Dim Largeur As Double                                 'double Largeur ouverture
        Dim Hauteur As Double                                 'Double hauteur ouverture

        If ValideSaisiePan() Then
            LireOuverture(xPos, Excentricite, Largeur, Hauteur)

            '--- Modification donnée cellule
            If lModify Then
                MyOuv(SelectedCells(0)).xPos = xPos
                MyOuv(SelectedCells(0)).yPos = MyBeam.HMembInfExt + Excentricite
                MyOuv(SelectedCells(0)).Largeur = Largeur
                ' The same entry goes into both Diametre and Hauteur, so switching the shape later
                ' keeps the entered size.
                MyOuv(SelectedCells(0)).Diametre = Hauteur
                MyOuv(SelectedCells(0)).Hauteur = Hauteur

                ' Combo index 0 is circular and 1 is rectangular, the same mapping that lCircular
                ' uses everywhere in the panel.
                Select Case cmb_Shape.SelectedIndex
                    Case 0
                        MyOuv(SelectedCells(0)).Shape = Cls_Ouverture.Enu_Shape.OUVERTURECIRCULAIRE
                    Case 1
                        MyOuv(SelectedCells(0)).Shape = Cls_Ouverture.Enu_Shape.OUVERTURERECTANGULAIRE
                End Select

                '--- Nouvelle cellule  
            Else
                ' The new opening goes in the last slot; ClasserOuvertures then moves it to its
                ' place by xPos.
                nbOuv = nbOuv + 1
                ReDim Preserve MyOuv(nbOuv - 1)
                Select Case cmb_Shape.SelectedIndex
                    Case 0
                        ' The circular constructor takes the diameter, x and y; the rectangular
                        ' one takes width, height, x and y.
                        MyOuv(nbOuv - 1) = New Cls_Ouverture(Hauteur, xPos, MyBeam.HMembInfExt + Excentricite)

                    Case 1
                        MyOuv(nbOuv - 1) = New Cls_Ouverture(Largeur, Hauteur, xPos, MyBeam.HMembInfExt + Excentricite)

                End Select
            End If

            '--- classer les ouvertures
            ClasserOuvertures()

            '----- Detection conflits
            InitialiseConflits()

            '--- Redessin
            Pan_Ouverture.Visible = False
            img_Dessin.Invalidate()
            ToolsMain.Enabled = True


        End If

        'message
        etq_Information.Visible = False


    End Sub

    ''' <summary>
    ''' Exchange sort in ascending xPos: for each slot i, every later slot j with a smaller xPos is
    ''' swapped into i. Contents are swapped through TransfertFrom and a buffer, so each slot keeps
    ''' its own object. Every stored slot index (selection, last and original duplicate) is remapped
    ''' on each swap. Example: xPos [500, 200] with slot 0 selected becomes [200, 500] with slot 1
    ''' selected.
    ''' </summary>
    Private Sub ClasserOuvertures()
        Dim i As Integer
        Dim j As Integer
        Dim lSel1 As Boolean
        Dim lSel2 As Boolean
        ' Scratch object for the three-way copy; its constructor values are overwritten by the
        ' first TransfertFrom.
        Dim MyBuf As New Cls_Ouverture(0, 0, 0)

        For i = 0 To nbOuv - 2

            lSel1 = SelectedCells.Contains(i)

            For j = i + 1 To nbOuv - 1

                If MyOuv(i).xPos > MyOuv(j).xPos Then

                    lSel1 = SelectedCells.Contains(i)
                    lSel2 = SelectedCells.Contains(j)

                    'Sens Modifié
                    If lSel2 And Not lSel1 Then
                        SelectedCells.Remove(j)
                        SelectedCells.Add(i)
                    ElseIf lSel1 And Not lSel2 Then
                        SelectedCells.Remove(i)
                        SelectedCells.Add(j)
                    End If

                    'Conservation position dans array
                    MyBuf.TransfertFrom(MyOuv(i))
                    MyOuv(i).TransfertFrom(MyOuv(j))
                    MyOuv(j).TransfertFrom(MyBuf)

                    'Modification cellule dupliquées
                    If iCellLastDup = i Then
                        iCellLastDup = j
                    ElseIf iCellLastDup = j Then
                        iCellLastDup = i
                    End If

                    If iCellOriDup = i Then
                        iCellOriDup = j
                    ElseIf iCellOriDup = j Then
                        iCellOriDup = i
                    End If

                End If

            Next j
        Next i

    End Sub


    ''' <summary>
    ''' Parses the four boxes with TraiteReal and multiplies by kUnitLongueur(indUnitLocal) to go
    ''' from display units to internal units; width is read even for circular openings.
    ''' </summary>
    Private Sub LireOuverture(ByRef xPos As Double, ByRef Excentricite As Double, ByRef Largeur As Double, ByRef Hauteur As Double)

        xPos = TraiteReal(txt_xPos.Text) * kUnitLongueur(indUnitLocal)
        Excentricite = TraiteReal(txt_Excentrement.Text) * kUnitLongueur(indUnitLocal)
        Hauteur = TraiteReal(txt_HauteurDiametre.Text) * kUnitLongueur(indUnitLocal)
        Largeur = TraiteReal(txt_Largeur.Text) * kUnitLongueur(indUnitLocal)

    End Sub

    ''' <summary>
    ''' Checks height or diameter, width (rectangular only) and eccentricity against the limits from
    ''' EnveloppeValeursPan. The limits are divided by the unit factor so the comparison is done in
    ''' display units. Every field is checked even after a failure, so all errors are flagged at
    ''' once. Position is not checked here; its limit is only applied while typing.
    ''' </summary>
    Private Function ValideSaisiePan() As Boolean
        Dim lCircular As Boolean
        Dim ValMin As Double
        Dim ValMax As Double
        Dim ValRead As Double
        Dim iSaisie As Integer

        ValideSaisiePan = True

        '--- Type ouverture
        lCircular = (cmb_Shape.SelectedIndex = 0)

        '----- Traitement Hauteur/diamètre
        EnveloppeValeursPan(txt_HauteurDiametre.Name, lCircular, ValMin, ValMax, False, 0)
        ' A nonzero code is treated as True, so any failure code from ValideSaisieTextBox both
        ' flags the field and makes the function return False.
        iSaisie = ValideSaisieTextBox(txt_HauteurDiametre, True, ValMin / kUnitLongueur(indUnitLocal), True, ValMax / kUnitLongueur(indUnitLocal), ValRead)
        If iSaisie Then
            NotifieErreurSaisie(iSaisie, txt_HauteurDiametre, Err_PanHD, ValMin, ValMax)
            ValideSaisiePan = False
        End If


        '----- Traitement Largeur
        If Not lCircular Then
            EnveloppeValeursPan(txt_Largeur.Name, lCircular, ValMin, ValMax, False, IndiceSaisieEnCoursPan())
            iSaisie = ValideSaisieTextBox(txt_Largeur, True, ValMin / kUnitLongueur(indUnitLocal), True, ValMax / kUnitLongueur(indUnitLocal), ValRead)
            If iSaisie Then
                NotifieErreurSaisie(iSaisie, txt_Largeur, Err_PanLargeur, ValMin, ValMax)
                ValideSaisiePan = False
            End If
        End If

        '----- Traitement Excentricite
        EnveloppeValeursPan(txt_Excentrement.Name, lCircular, ValMin, ValMax, False, 0)
        iSaisie = ValideSaisieTextBox(txt_Excentrement, True, ValMin / kUnitLongueur(indUnitLocal), True, ValMax / kUnitLongueur(indUnitLocal), ValRead)
        If iSaisie Then
            NotifieErreurSaisie(iSaisie, txt_Excentrement, Err_PanExcent, ValMin, ValMax)
            ValideSaisiePan = False
        End If

    End Function

    ''' <summary>
    ''' Maps ValideSaisieTextBox codes to messages: -1 and -2 get fixed messages, while -3 and -4
    ''' get a range message built from both limits in internal units and formatted in the local
    ''' unit; other codes set nothing.
    ''' </summary>
    Private Sub NotifieErreurSaisie(ByVal iSaisie As Integer, ByVal MyTxtBox As TextBox, ByVal MyErr As ErrorProvider, ByVal ValMin As Double, ByVal ValMax As Double)
        Dim strMsm As String

        Select Case iSaisie
            Case -1
                MyErr.SetError(MyTxtBox, BlocMessage.Item("ERRVALEUR"))
            Case -2
                MyErr.SetError(MyTxtBox, BlocMessage.Item("ERRVALNUM"))
            Case -3, -4
                strMsm = BlocMessage.Item("ERRVALHLIM") & " : " & PrepareStringInUnitLocal(ValMin) & " < x < " & PrepareStringInUnitLocal(ValMax)
                MyErr.SetError(MyTxtBox, strMsm)
        End Select

    End Sub

    Private Sub cmb_Shape_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb_Shape.SelectedIndexChanged

        MAJ_PanOuvertureShape()

    End Sub

    ''' <summary>
    ''' Width is only used by rectangular openings, so its label, box and unit are hidden for
    ''' circular ones, and the shared box's caption switches between diameter and height.
    ''' </summary>
    Private Sub MAJ_PanOuvertureShape()
        Dim lCircular As Boolean

        '---- Type ouverture
        lCircular = (cmb_Shape.SelectedIndex = 0)

        '---- Enabling largeur
        etq_Largeur.Visible = Not lCircular
        txt_Largeur.Visible = Not lCircular
        etq_UnitLargeur.Visible = Not lCircular

        '--- MAJ chaine diametre si circulaire
        If lCircular Then
            etq_HauteurDiametre.Text = strDiametre
        Else
            etq_HauteurDiametre.Text = strHauteur
        End If

    End Sub

    ''' <summary>
    ''' Live check of the edited box: in range gives the OK colour, clears the error and stores the
    ''' value in internal units in the matching temp field; out of range only turns the text to the
    ''' error colour, keeping the earlier temp value and any error message. Limits for one field use
    ''' the temp values of others, so they reflect the latest valid entries.
    ''' </summary>
    Private Sub txt_PanOuv_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles txt_HauteurDiametre.TextChanged, _
                txt_Largeur.TextChanged, _
                txt_xPos.TextChanged, _
                txt_Excentrement.TextChanged
        Dim MyName As String
        Dim lCircular As Boolean
        Dim ValMin As Double
        Dim ValMax As Double
        Dim ValRead As Double
        Dim iSaisie As Integer

        '---- Exit si masquage formulaire
        If lBuild Then Exit Sub

        ' The box is identified by its Name through a late-bound call on sender, so any box added
        ' to the Handles list needs its own Case to be checked.
        MyName = sender.name
        lCircular = (cmb_Shape.SelectedIndex = 0)


        Select Case MyName
            '-------- Traitement Position
            Case txt_xPos.Name
                ' Reads SelectedCells(0), so a selected index must exist while the position box is
                ' edited.
                EnveloppePosition(SelectedCells(0), True, ValMin, ValMax)
                iSaisie = ValideSaisieTextBox(txt_xPos, True, ValMin / kUnitLongueur(indUnitLocal), _
                                                              True, ValMax / kUnitLongueur(indUnitLocal), _
                                                              ValRead)
                If iSaisie = 0 Then
                    txt_xPos.ForeColor = ColorOK.Couleur
                    Err_PanXpos.SetError(txt_xPos, "")
                    tempXPos = ValRead * kUnitLongueur(indUnitLocal)
                Else
                    txt_xPos.ForeColor = ColorError.Couleur
                End If

                '-------- Traitement Excentricite
            Case txt_Excentrement.Name
                EnveloppeExcentrement(lCircular, 0, 0, ValMin, ValMax)
                iSaisie = ValideSaisieTextBox(txt_Excentrement, True, ValMin / kUnitLongueur(indUnitLocal), _
                                                                      True, ValMax / kUnitLongueur(indUnitLocal), _
                                                                      ValRead)
                If iSaisie = 0 Then
                    txt_Excentrement.ForeColor = ColorOK.Couleur
                    Err_PanExcent.SetError(txt_Excentrement, "")
                    tempExcentrement = ValRead * kUnitLongueur(indUnitLocal)
                Else
                    txt_Excentrement.ForeColor = ColorError.Couleur
                End If


                '-------- Traitement hauteur/diamètre 
            Case txt_HauteurDiametre.Name
                If lCircular Then
                    ' Same limits as those shown on entering the box.
                    EnveloppesDiametre(tempExcentrement, tempXPos, ValMin, ValMax)
                Else
                    EnveloppesHauteur(tempExcentrement, MyBeam.SectionSup, 0, ValMin, ValMax)
                End If
                iSaisie = ValideSaisieTextBox(txt_HauteurDiametre, True, ValMin / kUnitLongueur(indUnitLocal), _
                                                                         True, ValMax / kUnitLongueur(indUnitLocal), _
                                                                         ValRead)

                If iSaisie = 0 Then
                    txt_HauteurDiametre.ForeColor = ColorOK.Couleur
                    Err_PanHD.SetError(txt_HauteurDiametre, "")
                    ' One box feeds both values, matching cmd_OuvAppliquer, which stores the same
                    ' entry as diameter and height.
                    tempDiametre = ValRead * kUnitLongueur(indUnitLocal)
                    tempHauteur = ValRead * kUnitLongueur(indUnitLocal)
                Else
                    txt_HauteurDiametre.ForeColor = ColorError.Couleur
                End If

                '-------- Traitement Largeur
            Case txt_Largeur.Name
                ' Width limits here always assume no double-sided longitudinal stiffening, while
                ' the range shown on entering the box uses the opening's own setting.
                EnveloppesLargeur(tempHauteur, tempExcentrement, tempXPos, False, ValMin, ValMax)
                iSaisie = ValideSaisieTextBox(txt_Largeur, True, ValMin / kUnitLongueur(indUnitLocal), _
                                                                 True, ValMax / kUnitLongueur(indUnitLocal), _
                                                                 ValRead)
                If iSaisie = 0 Then
                    txt_Largeur.ForeColor = ColorOK.Couleur
                    Err_PanLargeur.SetError(txt_Largeur, "")
                    tempLargeur = ValRead * kUnitLongueur(indUnitLocal)
                Else
                    txt_Largeur.ForeColor = ColorError.Couleur
                End If

        End Select

    End Sub

    ''' <summary>
    ''' On entering a box, shows its allowed range for the opening being edited, or for the new
    ''' opening's number when creating.
    ''' </summary>
    Private Sub txt_xPos_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                                        Handles txt_Excentrement.Enter, _
                                                txt_HauteurDiametre.Enter, _
                                                txt_Largeur.Enter, _
                                                txt_xPos.Enter
        Dim MyName As String
        Dim Indice As Integer
        Dim ValMin As Double
        Dim ValMax As Double

        MyName = sender.name
        Indice = IndiceSaisieEnCoursPan()

        EnveloppeValeursPan(MyName, cmb_Shape.SelectedIndex = 0, ValMin, ValMax, True, Indice)

    End Sub

    Private Sub txt_xPos_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                                        Handles txt_Excentrement.Leave, _
                                                txt_HauteurDiametre.Leave, _
                                                txt_Largeur.Leave, _
                                                txt_xPos.Leave

        '----Masquage bloc information
        etq_Information.Visible = False

    End Sub


    ''' <summary>
    ''' When editing, returns the selected slot; when creating, returns nbOuv, the new slot, and
    ''' callers add one to form the displayed number.
    ''' </summary>
    Private Function IndiceSaisieEnCoursPan() As Integer

        If lModify Then
            IndiceSaisieEnCoursPan = SelectedCells(0)
        Else
            IndiceSaisieEnCoursPan = nbOuv
        End If

    End Function


    ''' <summary>
    ''' Sends the box name to the matching limit routine, builds the caption with the 1-based
    ''' opening number, and shows it only when lNotify is set. The width case reads the stiffening
    ''' of MyOuv(Indice) when that slot exists; a new opening has no double-sided stiffening.
    ''' </summary>
    Private Sub EnveloppeValeursPan(ByVal TxtName As String, _
                                    ByVal lCircular As Boolean, _
                                    ByRef ValMin As Double, _
                                    ByRef ValMax As Double, _
                                    ByVal lNotify As Boolean, _
                                    ByVal Indice As Integer)
        Dim Chaine As String
        Dim lRaidLongi As Boolean

        Select Case TxtName

            '----Traitement Position
            Case txt_xPos.Name
                EnveloppePosition(Indice, True, ValMin, ValMax)
                Chaine = RemplaceDollar(str_OuvPosition, CStr(Indice + 1))

                '----Traitement excentricite 
            Case txt_Excentrement.Name
                EnveloppeExcentrement(lCircular, 0, 0, ValMin, ValMax)
                Chaine = RemplaceDollar(str_OuvExcentricite, CStr(Indice + 1))

                '----Traitement hauteur/diamètre
            Case txt_HauteurDiametre.Name
                If lCircular Then
                    EnveloppesDiametre(tempExcentrement, tempXPos, ValMin, ValMax)
                    Chaine = RemplaceDollar(str_OuvDiametre, CStr(Indice + 1))

                Else
                    EnveloppesHauteur(tempExcentrement, MyBeam.SectionSup, 0, ValMin, ValMax)
                    Chaine = RemplaceDollar(str_OuvHauteur, CStr(Indice + 1))

                End If

                '----Traitement largeur
            Case txt_Largeur.Name
                lRaidLongi = (Indice < nbOuv AndAlso MyOuv(Indice).RaidissageLongi = Cls_Ouverture.Enu_RaidissageLongi.DoubleSided)
                EnveloppesLargeur(tempHauteur, tempExcentrement, tempXPos, lRaidLongi, ValMin, ValMax)
                Chaine = RemplaceDollar(str_OuvLargeur, CStr(Indice + 1))

        End Select

        If lNotify Then AfficheInfoMinMaxSaisie(Chaine, ValMin, ValMax)

    End Sub

    ''' <summary>
    ''' Caption format is the label, then the minimum and maximum in the local unit between brackets
    ''' separated by a semicolon, followed by the unit name.
    ''' </summary>
    Private Sub AfficheInfoMinMaxSaisie(ByVal Chaine As String, ByVal ValMin As Double, ByVal ValMax As Double)

        '----Construction et affichage block information
        etq_Information.Text = Chaine & " - [" & PrepareStringInUnitLocal(ValMin) _
                                        & " ; " & PrepareStringInUnitLocal(ValMax) & " " & tabUnitLongueur(indUnitLocal) & "]"

        '----Positionnement block information
        etq_Information.Visible = True
        ' Shown before positioning, so PositionInfoSaisie works on a visible label with its new
        ' text.
        PositionInfoSaisie()

    End Sub

    Private Sub img_Dessin_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles img_Dessin.Paint

        GestionDessin(e.Graphics)

    End Sub

#End Region 'Routine MAJ Panel Gestion ouverture

#Region "Gestion dessin"

    ''' <summary>
    ''' Drawing order matters: DrawDecoupe runs first because it sets MyParAff, which every later
    ''' routine uses. Conflicts and singular marks come next, then the dimension rows, then the
    ''' allowed-position bars. With exactly one selection the opening's details replace the
    ''' dimension rows. ZoneCotes is rebuilt by the dimension routines on each paint.
    ''' </summary>
    Private Sub GestionDessin(ByVal MyGr As Graphics)
        Dim Excent As Double
        Dim RaidLT As Double            'Largeur raidisseur
        Dim TriXPosOuverture() As Integer

        '----Traitement Excentricité
        Excent = MyBeam.SectionSup.Ht

        '----------raidisseur
        RaidLT = 0

        sHI = img_Dessin.ClientRectangle.Height
        sWI = img_Dessin.ClientRectangle.Width

        '---- Dessin decoupe
        DrawDecoupe(MyGr)

        '---- Dessin conflit
        If lDrawConflits Then DrawConflits(MyGr)

        '---- Dessin singulier
        DrawSingulier(MyGr)

        '----- Determine Position Cote 
        yCoteEntraxes = Math.Min(-Excent * 5 / 8, -2 * RaidLT / MyParAff.CRed)
        ' RaidLT is 0 here, so for a positive upper-section Ht the entraxe row sits at -5/8 of it,
        ' e.g. Ht 300 gives -187.5. The montant row is 4/3 of the taller beam height, e.g. heights
        ' 600 and 650 give about 866.7.
        yCoteMontants = Math.Max(MyBeam.HauteurOri, MyBeam.HauteurExt) * 4 / 3

        ZoneCotes.Clear()

        If SelectedCells.Count = 1 Then
            DrawInfoOuverture(MyGr, SelectedCells(0))
        Else

            ' Fills an index order sorted by position, shared by the entraxe and montant rows.
            TriPosOuverture(TriXPosOuverture)

            'Cotes entraxes
            If lAffEntraxes Then DrawCotesEntraxes(MyGr, True, TriXPosOuverture)

            'Cotes dimensions
            If lAffDimensions Then DrawCotesDimensions(MyGr, True)

            'Cotes montants
            If lAffMontants Then DrawCotesMontants(MyGr, TriXPosOuverture)

        End If

        '----Affichage Position Permise 
        MAJ_ParametreRechercheSouris()
        ' MAJ_ParametreRechercheSouris refreshes the allowed segments first, so the bars match the
        ' current mouse opening and duplication.
        If iCellMouseMove >= 0 Then
            DrawPositionsPermises(MyGr, MyParAff, NbSegPosOuv, xPosOuv)
        End If

        If lDupEnCours = True Then
            DrawPositionsPermises(MyGr, MyParAff, NbSegPosDup, xPosDup)
        End If


    End Sub

    ''' <summary>
    ''' Outlines conflicting openings in red, 2 pixels wide, at their displayed x from
    ''' XAffichageOuverture rather than xPos. Rectangles are built from the centre plus or minus
    ''' half the width and height.
    ''' </summary>
    Private Sub DrawConflits(ByVal MyGr As Graphics)
        Dim i As Integer
        Dim MyPen As New Pen(Color.Red, 2)
        Dim MyH As Double   'hauteur ouverture
        Dim MyL As Double   'largeur ouverture
        Dim xOuv As Double  'position X ouverture
        Dim yOuv As Double  'position Y ouverture

        '---- Dessin ouvertures 
        For Each i In ConflictCells

            Select Case MyOuv(i).Shape
                Case Cls_Ouverture.Enu_Shape.OUVERTURECIRCULAIRE
                    AddCercle(MyGr, _
                              MyPen, _
                              XAffichageOuverture(i), _
                              MyOuv(i).yPos, _
                              MyOuv(i).Diametre, _
                              MyParAff)

                Case Cls_Ouverture.Enu_Shape.OUVERTURERECTANGULAIRE
                    xOuv = XAffichageOuverture(i)
                    yOuv = MyOuv(i).yPos
                    MyL = MyOuv(i).Largeur
                    MyH = MyOuv(i).Hauteur
                    AddRectangle(MyGr, MyPen, xOuv - MyL / 2, yOuv - MyH / 2, xOuv + MyL / 2, yOuv + MyH / 2, MyParAff)

            End Select

        Next i

        ' Released here because the pen is created on every paint.
        MyPen.Dispose()

    End Sub

    ''' <summary>
    ''' At each singular abscissa, draws three ticks: up from the lower flange thickness, down from
    ''' under the upper flange, and centred on HMembInfExt. Example: yFA 15 and yAA 585 give DeltaH
    ''' 57, so the outer ticks are 57 long and the middle one spans 28.5 either side of HMembInfExt.
    ''' </summary>
    Private Sub DrawSingulier(ByVal MyGr As Graphics)
        Dim MyPen As Pen
        Dim DeltaH As Single
        Dim yFA As Single       'ordonnée supérieur
        Dim yFB As Single       'ordonnée inférieur
        Dim yAA As Single       'ordonnée Ailes supérieures 
        Dim i As Integer

        If lSingulier Then
            MyPen = New Pen(ColorSectionSinguliere.Couleur, 2)

            yFA = MyBeam.SectionInf.Tf
            yAA = MyBeam.HauteurExt - MyBeam.SectionSup.Tf
            yFB = MyBeam.HMembInfExt

            'Calcul delta Hauteur (en Y ecran)
            DeltaH = (yAA - yFA) / MARGEECRAN

            For i = 0 To nbPoints - 1

                AddLigne(MyGr, MyPen, xPoints(i), yFA, xPoints(i), yFA + DeltaH, MyParAff)

                AddLigne(MyGr, MyPen, xPoints(i), yAA, xPoints(i), yAA - DeltaH, MyParAff)

                AddLigne(MyGr, MyPen, xPoints(i), yFB - DeltaH / 2, xPoints(i), yFB + DeltaH / 2, MyParAff)

            Next
            MyPen.Dispose()
        End If

    End Sub

    ''' <summary>
    ''' Draws a bar below the beam, between -HautRect/2 and -HautRect, where HautRect is a quarter
    ''' of HauteurOri: green over each allowed segment and red over the gaps from 0 to PorteeH.
    ''' Example: PorteeH 10000 with segments 1000-3000 and 5000-9000 gives red 0-1000, green, red
    ''' 3000-5000, green, and red 9000-10000.
    ''' </summary>
    Private Sub DrawPositionsPermises(ByVal MyGr As Graphics, ByVal MyParAff As strAffichage, ByVal NbPos As Integer, ByVal xPosSeg(,) As Double)
        Dim i As Integer
        Dim MyCol As Color
        Dim MyColHach As Color
        Dim HautRect As Double


        HautRect = MyBeam.HauteurOri / 4
        MyCol = Color.Red
        MyColHach = Color.Green

        ' With no segment, nothing is drawn at all, not even red, and xPosSeg is never indexed.
        If NbPos <= 0 Then Exit Sub

        '---- Remplissage rectangle à hachurer, début poutre
        If xPosSeg(0, 0) > 0 Then
            AddRectanglePlein(MyGr, MyCol, 0, -HautRect / 2, xPosSeg(0, 0), -HautRect, MyParAff, True)
        End If

        '---- Traçage lignes
        For i = 0 To NbPos - 1
            AddRectanglePlein(MyGr, MyColHach, xPosSeg(0, i), -HautRect / 2, xPosSeg(1, i), -HautRect, MyParAff, True)

            '---- Remplissage rectangle à hachurer ouverture
            If i < NbPos - 1 Then
                AddRectanglePlein(MyGr, MyCol, xPosSeg(1, i), -HautRect / 2, xPosSeg(0, i + 1), -HautRect, MyParAff, True)
            End If

        Next i

        '---- Remplissage rectangle à hachurer fin poutre
        If xPosSeg(1, NbPos - 1) < MyBeam.PorteeH Then
            AddRectanglePlein(MyGr, MyCol, xPosSeg(1, NbPos - 1), -HautRect / 2, MyBeam.PorteeH, -HautRect, MyParAff, True)
        End If

    End Sub

    ''' <summary>
    ''' Fits the beam envelope into the picture box, draws the beam, then draws each opening
    ''' numbered from 1. The opening under the mouse is drawn at xNew with its dimensions. During
    ''' duplication, a shifted copy of the first selected opening is drawn with a dashed line from
    ''' its centre down below the beam. Selected openings are drawn last so their highlight stays on
    ''' top.
    ''' </summary>
    Private Sub DrawDecoupe(ByVal MyGr As Graphics)
        Dim MyPen As Pen
        Dim MyH As Double
        Dim i As Integer
        Dim xMin As Double
        Dim xMax As Double
        Dim yMin As Double
        Dim yMax As Double

        '----- Object graphique
        MyPen = New Pen(Color.DarkGray, 1)
        MyPen.DashStyle = Drawing2D.DashStyle.Dash
        'Police utilisée = MyFont
        '----

        MyH = MyBeam.HauteurOri / 4

        '----- Paramètres d'orientation Ecran
        MyBeam.ValeursEnveloppes(xMin, xMax, yMin, yMax, False)
        ' Sets MyParAff from the envelope and the picture box size taken at the start of the
        ' paint; every later draw call in this paint depends on it.
        ParametresAffichage(MyParAff, xMin, yMin, xMax - xMin, yMax - yMin, sWI, sHI)
        MyBeam.FilledDrawBasic(MyGr, sHI, sWI, MyParAff, False, True, True, False, False, False, True, 0)

        '----BOUCLE DE DESSIN
        For i = 0 To nbOuv - 1

            If i = iCellMouseMove Then
                MyOuv(i).DrawFilled(MyGr, MyParAff, xNew, False, False, True, i + 1, MyFont)
            Else
                MyOuv(i).DrawFilled(MyGr, MyParAff, False, False, True, i + 1, MyFont)
            End If
        Next i

        '----- Dessin dimension ouverture dans poutre
        If iCellMouseMove > -1 Then
            DrawOuvertureSouris(MyGr, False, MyOuv(iCellMouseMove), xNew, iCellMouseMove + 1, 0, False, MyFont, MyParAff)
        End If


        '----- Dessin espace destination duplication
        If lDupEnCours Then
            ' Separate object, so the preview never changes MyOuv; its constructor values are
            ' overwritten by TransfertFrom.
            Dim MyOuvDup As New Cls_Ouverture(1, 1, 1)
            Dim IndCell As Integer

            ' Only the first selected opening is previewed, shifted by DeltaDupLoc.
            IndCell = SelectedCells(0)
            MyOuvDup.TransfertFrom(MyOuv(IndCell))
            MyOuvDup.xPos = MyOuv(IndCell).xPos + DeltaDupLoc

            DrawOuvertureEnDup(MyGr, MyOuvDup, MyParAff)

            AddLigne(MyGr, MyPen, MyOuvDup.xPos, MyOuvDup.yPos, MyOuvDup.xPos, -MyH, MyParAff)

        End If

        '----- Dessin ouvertures en cours de sélection
        For i = 0 To SelectedCells.Count - 1
            ' Selected openings are drawn at their displayed x from XAffichageOuverture, after
            ' everything else, so they stay on top.
            DrawOuvertureSouris(MyGr, False, MyOuv(SelectedCells(i)), XAffichageOuverture(SelectedCells(i)), SelectedCells(i) + 1, 0, True, MyFont, MyParAff)
        Next

        MyPen.Dispose()

    End Sub

#End Region 'Gestion dessin


End Class
