Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Partial Public Class Frm_Dalle
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sets the fixed header column (index, orientation, I1 to I3, width, rows, spacing) to the
    ''' fixed colour and read-only. It then builds, at run time, three columns of editable controls,
    ''' one column per connector zone. It must run before AfficherZones, MAJ_Zones or
    ''' RemplirCmbNbRows, because they index into tabTxt_ZonLongueur, tabCmb_NbRows,
    ''' tabTxt_ZonSpacing and tabCmb_PasRib.
    ''' </summary>
    Private Sub PrepareGrilleZone()
        Dim iZone As Integer

        txt_Indice.BackColor = ColorFixe.Couleur
        txt_OrientationHilti.BackColor = ColorFixe.Couleur
        txt_I1.BackColor = ColorFixe.Couleur
        txt_I2.BackColor = ColorFixe.Couleur
        txt_I3.BackColor = ColorFixe.Couleur
        txt_Largeur.BackColor = ColorFixe.Couleur
        txt_NbRows.BackColor = ColorFixe.Couleur
        txt_EspacementLongi.BackColor = ColorFixe.Couleur

        txt_Indice.ReadOnly = True
        txt_I1.ReadOnly = True
        txt_I2.ReadOnly = True
        txt_I3.ReadOnly = True
        txt_Largeur.ReadOnly = True
        txt_NbRows.ReadOnly = True
        txt_EspacementLongi.ReadOnly = True

        ' Each column is shifted right by the gap between the I1 and I2 header boxes. For example,
        ' with txt_I1.Left = 100 and txt_I2.Left = 180, zone 0 sits at 100, zone 1 at 180 and zone
        ' 2 at 260.
        For iZone = 0 To 2
            tabTxt_ZonLongueur(iZone) = New TextBox
            grp_Connection.Controls.Add(tabTxt_ZonLongueur(iZone))
            tabTxt_ZonLongueur(iZone).Width = txt_I1.Width
            tabTxt_ZonLongueur(iZone).Left = txt_I1.Left + iZone * (txt_I2.Left - txt_I1.Left)
            tabTxt_ZonLongueur(iZone).Top = txt_Largeur.Top
            tabTxt_ZonLongueur(iZone).Text = ""
            ' The name ends in the zone index, so the three boxes that share one handler can be
            ' told apart by name.
            tabTxt_ZonLongueur(iZone).Name = "ZL_" & iZone
            tabTxt_ZonLongueur(iZone).TextAlign = HorizontalAlignment.Center
            tabTxt_ZonLongueur(iZone).ReadOnly = False
            tabTxt_ZonLongueur(iZone).BringToFront()
            ' All three zone-length boxes share the same TextChanged, Enter and Leave handlers.
            AddHandler tabTxt_ZonLongueur(iZone).TextChanged, AddressOf LongueurZoneChanged
            AddHandler tabTxt_ZonLongueur(iZone).Enter, AddressOf GestionEnterTextBox
            AddHandler tabTxt_ZonLongueur(iZone).Leave, AddressOf GestionExitTextBox

            tabCmb_NbRows(iZone) = New ComboBox
            grp_Connection.Controls.Add(tabCmb_NbRows(iZone))
            tabCmb_NbRows(iZone).Width = txt_I1.Width
            tabCmb_NbRows(iZone).Left = txt_I1.Left + iZone * (txt_I2.Left - txt_I1.Left)
            tabCmb_NbRows(iZone).Top = txt_NbRows.Top
            tabCmb_NbRows(iZone).Name = "ZR_" & iZone
            tabCmb_NbRows(iZone).DropDownStyle = ComboBoxStyle.DropDownList
            tabCmb_NbRows(iZone).BringToFront()
            AddHandler tabCmb_NbRows(iZone).SelectedIndexChanged, AddressOf GestionNbRowsChanged

            ' The spacing textbox and the rib-pitch combo below it take the same Left and Top, so
            ' they overlap. MAJ_Zones and AfficherZones keep only one of the pair visible, chosen
            ' by deck orientation.
            tabTxt_ZonSpacing(iZone) = New TextBox
            grp_Connection.Controls.Add(tabTxt_ZonSpacing(iZone))
            tabTxt_ZonSpacing(iZone).Width = txt_I1.Width
            tabTxt_ZonSpacing(iZone).Left = txt_I1.Left + iZone * (txt_I2.Left - txt_I1.Left)
            tabTxt_ZonSpacing(iZone).Top = txt_EspacementLongi.Top
            tabTxt_ZonSpacing(iZone).Text = ""
            tabTxt_ZonSpacing(iZone).Name = "ZS_" & iZone
            tabTxt_ZonSpacing(iZone).TextAlign = HorizontalAlignment.Center
            tabTxt_ZonSpacing(iZone).ReadOnly = False
            tabTxt_ZonSpacing(iZone).BringToFront()
            AddHandler tabTxt_ZonSpacing(iZone).TextChanged, AddressOf EspacementZoneChanged
            AddHandler tabTxt_ZonSpacing(iZone).Enter, AddressOf GestionEnterTextBox
            AddHandler tabTxt_ZonSpacing(iZone).Leave, AddressOf GestionExitTextBox

            tabCmb_PasRib(iZone) = New ComboBox
            grp_Connection.Controls.Add(tabCmb_PasRib(iZone))
            tabCmb_PasRib(iZone).Width = txt_I1.Width
            tabCmb_PasRib(iZone).Left = txt_I1.Left + iZone * (txt_I2.Left - txt_I1.Left)
            tabCmb_PasRib(iZone).Top = txt_EspacementLongi.Top
            tabCmb_PasRib(iZone).Name = "ZP_" & iZone
            tabCmb_PasRib(iZone).DropDownStyle = ComboBoxStyle.DropDownList
            tabCmb_PasRib(iZone).BringToFront()
            ' Item order matters: index k means k + 1 ribs. ValideSaisie multiplies the deck pitch
            ' e by SelectedIndex + 1, and AfficherZones selects ZonPasStudBac - 1.
            tabCmb_PasRib(iZone).Items.Add(strRib)
            tabCmb_PasRib(iZone).Items.Add(2 & " " & strRibs)
            tabCmb_PasRib(iZone).Items.Add(3 & " " & strRibs)
            tabCmb_PasRib(iZone).Items.Add(4 & " " & strRibs)
            AddHandler tabCmb_PasRib(iZone).SelectedIndexChanged, AddressOf GestionPasStudChanged
        Next iZone


    End Sub
    ''' <summary>
    ''' Refills every rows combo with 1 and 2, and adds 3 unless the flag is True. Callers pass True
    ''' only for a perpendicular deck combined with welded studs. With lDefault, each active zone
    ''' gets its stored row count back, capped to the list. For example, a stored 3 in a two-item
    ''' list gives Min(3, 2) - 1 = index 1, which is "2".
    ''' </summary>
    Private Sub RemplirCmbNbRows(ByVal lDeckPerpendicular As Boolean, ByVal lDefault As Boolean)
        Dim nRowsMax As Integer
        Dim iZone As Integer
        Dim i As Integer

        ' While lBuild is set, nothing is refilled. AfficherZones clears the flag around its call
        ' so the lists still get filled during the build.
        If lBuild Then Exit Sub

        nRowsMax = 2

        For iZone = 0 To 2
            tabCmb_NbRows(iZone).Items.Clear()
            tabCmb_NbRows(iZone).Items.Add(CStr(1))
            tabCmb_NbRows(iZone).Items.Add(CStr(2))
            ' nRowsMax is the same for all three zones, so setting it inside the loop gives the
            ' same result as setting it once.
            If lDeckPerpendicular = False Then
                tabCmb_NbRows(iZone).Items.Add(CStr(3))
                nRowsMax = 3
            End If
        Next iZone

        ' Items.Clear leaves no selection. When lDefault is False, the caller has to set
        ' SelectedIndex itself, as AfficherZones does.
        If lDefault Then
            For i = 0 To MyDalle.nZones - 1
                tabCmb_NbRows(i).SelectedIndex = System.Math.Min(MyDalle.ZonNbRows(i), nRowsMax) - 1
            Next i
        End If
    End Sub
    ''' <summary>
    ''' Loads the zone data held in MyDalle into the three-column grid. It sets visibility for each
    ''' active zone, hides the unused columns, and labels the spacing row according to deck
    ''' orientation.
    ''' </summary>
    Private Sub AfficherZones()
        Dim i As Integer
        Dim lDeckPerpendicular As Boolean
        Dim lSauve As Boolean

        'Fait pour ne pas avoir à rentrer trois fois
        'le même code.
        lDeckPerpendicular = MyDalle.dType = cls_Dalle.Enu_TypeDalle.DalleAvecBac And MyDalle.Bac.SensPorteur = Cls_Bac.Enu_SensPorteur.Perpendiculaire

        ' lBuild is saved and cleared only for this call, so that RemplirCmbNbRows is not skipped.
        ' It is then restored, leaving the caller's build state unchanged.
        lSauve = lBuild
        lBuild = False
        RemplirCmbNbRows(lDeckPerpendicular And MyDalle.Connecteur.Type = Cls_Connecteur.enu_TypeGoujons.GoujonSoude, False)
        lBuild = lSauve

        ' lBuildZ stays True for the whole refill and goes back to False at the end. It is
        ' therefore True exactly while the zone controls receive values from MyDalle.
        lBuildZ = True

        For i = 0 To MyDalle.nZones - 1
            tabTxt_ZonLongueur(i).Visible = True
            tabTxt_ZonLongueur(i).Text = GetStringNoUnit(MyDalle.ZonLongueur(i), Enu_TypeVariable.Longueur)
            tabCmb_NbRows(i).Visible = True
            ' A stored count n selects index n - 1, since the list starts at 1, capped to the list.
            tabCmb_NbRows(i).SelectedIndex = System.Math.Min(MyDalle.ZonNbRows(i), tabCmb_NbRows(i).Items.Count) - 1

            ' A perpendicular deck shows the rib-pitch combo; every other case shows the spacing
            ' textbox in the same place.
            tabTxt_ZonSpacing(i).Visible = Not lDeckPerpendicular
            tabTxt_ZonSpacing(i).Text = GetStringNoUnit(MyDalle.ZonEspacement(i), Enu_TypeVariable.Dimension)
            tabCmb_PasRib(i).Visible = lDeckPerpendicular
            tabCmb_PasRib(i).SelectedIndex = MyDalle.ZonPasStudBac(i) - 1
        Next i

        ' Hides the columns for zones that don't exist. With nZones = 3 the loop runs from 3 to 2
        ' and does nothing.
        For i = MyDalle.nZones To 2
            tabTxt_ZonLongueur(i).Visible = False
            tabCmb_NbRows(i).Visible = False
            tabTxt_ZonSpacing(i).Visible = False
            tabCmb_PasRib(i).Visible = False
        Next i

        txt_I1.Visible = MyDalle.nZones > 0
        txt_I2.Visible = MyDalle.nZones > 1
        txt_I3.Visible = MyDalle.nZones = 3

        ' With a single zone, its length is neither editable nor checked: ValideSaisie only tests
        ' zone lengths when nZones > 1.
        tabTxt_ZonLongueur(0).ReadOnly = (MyDalle.nZones = 1)

        If MyDalle.nZones = 1 Then
            tabTxt_ZonLongueur(0).BackColor = ColorFixe.Couleur
        Else
            ' Zone 1's box is never recoloured here, so copying its colour gives zone 0 the
            ' ordinary editable look.
            tabTxt_ZonLongueur(0).BackColor = tabTxt_ZonLongueur(1).BackColor
        End If

        If lDeckPerpendicular Then
            txt_EspacementLongi.Text = strDisposition
        Else
            txt_EspacementLongi.Text = strEspacement
        End If

        lBuildZ = False
    End Sub

    ''' <summary>
    ''' Validates first and leaves the form open if anything is rejected. On success it copies the
    ''' slab to the beam, picks the next window (Cellules inside the wizard, MaintienLateral there
    ''' for isolated openings, otherwise none), and remembers the active tab.
    ''' </summary>
    Private Sub cmd_Valider_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Valider.Click
        'Valide la fenêtre

        If Not ValideSaisie() Then Exit Sub
        TransfertSaisie()
        If lWizard Then
            iComWnd = Enu_Fenetre.Cellules
            ' Beams with isolated openings have no cells step (see Frm_DecoupeLWO).
            If tabPoutres(iPoutreEnCours).Decoupe = Cls_Beam.Enu_TypeDecoupe.IsolatedWebOpening Then iComWnd = Enu_Fenetre.MaintienLateral
        Else
            iComWnd = Enu_Fenetre.Nulle
        End If

        LastIndexWindow.Dalle = TabControl1.SelectedIndex
        Me.Close()
    End Sub
    ''' <summary>
    ''' Going back to Decoupe also requires valid input and saves it, so the user cannot leave
    ''' through this button with a rejected value.
    ''' </summary>
    Private Sub cmd_Precedent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Precedent.Click
        If Not ValideSaisie() Then Exit Sub
        TransfertSaisie()
        iComWnd = Enu_Fenetre.Decoupe
        LastIndexWindow.Dalle = TabControl1.SelectedIndex
        Me.Close()
    End Sub
    ''' <summary>
    ''' Runs every check and collects all the messages before showing one box, rather than stopping
    ''' at the first problem. lGlbErreur starts True and is turned False by any failure, so True
    ''' means everything is valid. Stud-length warnings that don't block saving are shown only when
    ''' there is no error.
    ''' </summary>
    Private Function ValideSaisie() As Boolean
        Dim lErrSaisie As Boolean
        Dim lGlbErreur As Boolean
        Dim mrMyBac As Cls_Bac
        Dim SptMsg As String
        Dim sDetails As String
        Dim lShowDetails As Boolean
        Dim sMsgDetails As String

        Dim rEpDalleTmp As Single
        Dim rDensiteMin As Single
        Dim rDensiteMax As Single
        Dim rValeur As Single
        Dim rTmp As Double
        Dim rTmpE As Double
        Dim iWrk As Integer
        Dim iZone As Integer
        Dim rDonneeCalle As Double
        Dim lEntraxeTropGrand As Boolean

        lGlbErreur = True
        mrMyBac = New Cls_Bac
        ' Every error line starts with a carriage return, a tab and a dash, so the details read as
        ' an indented list.
        SptMsg = Chr(13) & Chr(9) & "- "
        lShowDetails = False
        sMsgDetails = ""
        sDetails = ""

        ' lErrSaisie comes back True when the field is accepted; a detail line is added only when
        ' it is False. The thickness must lie between 0.001 and EPMAX. The value is kept in
        ' rEpDalleTmp for the deck-height comparison further down.
        GestionErreurTextBox(txt_Epaisseur, Err_EpDalle, 0.001, True, EPMAX, True, kUnitLongueur(indUnitDimensions), lErrSaisie, "E", BlocMessage.Item("ERRVALEUR"), BlocMessage.Item("ERRVALNUM"), BlocMessage.Item("ERRVALHLIM"), tabUnitLongueur(indUnitDimensions), rEpDalleTmp)
        lGlbErreur = lGlbErreur And lErrSaisie
        If Not lErrSaisie Then sDetails = sDetails & SptMsg & BlocErreur.Item("EPDALLE") & " " & "E"

        ' The density range depends on the concrete type: 2000 to 2500 kg/m3 for normal concrete,
        ' DensiteLegerMin to 2000 for lightweight. For example, 1800 is rejected for normal
        ' concrete.
        If MyDalle.Beton.lBetonLeger Then
            rDensiteMax = 2000
            rDensiteMin = DensiteLegerMin
        Else
            rDensiteMax = 2500
            rDensiteMin = 2000
        End If
        GestionErreurTextBox(txt_Densite, Err_DensiteBeton, rDensiteMin, True, rDensiteMax, True, 1, lErrSaisie, "Rau", BlocMessage.Item("ERRVALEUR"), BlocMessage.Item("ERRVALNUM"), BlocMessage.Item("ERRVALHLIM"), "kg/m3", rValeur)
        lGlbErreur = lGlbErreur And lErrSaisie
        If Not lErrSaisie Then sDetails = sDetails & SptMsg & BlocErreur.Item("ERRDENSITE")

        ' Shrinkage must lie between RETRAITMIN and RETRAITMAX.
        GestionErreurTextBox(txt_Retrait, Err_RetraitBeton, RETRAITMIN, True, RETRAITMAX, True, 1, lErrSaisie, "r", BlocMessage.Item("ERRVALEUR"), BlocMessage.Item("ERRVALNUM"), BlocMessage.Item("ERRVALHLIM"), "x10-6 %", rValeur)
        lGlbErreur = lGlbErreur And lErrSaisie
        If Not lErrSaisie Then sDetails = sDetails & SptMsg & BlocErreur.Item("ERRRETRAIT")

        ' Deck geometry is typed in only for a user-defined deck; database decks are read-only.
        ' The parsed values go into the scratch mrMyBac, not into MyDalle.Bac.
        If opt_DalleBac.Checked And opt_Dimensions.Checked Then
            'Test des valeurs suppérieur à 0
            GestionErreurTextBox(txt_b1, Err_BacB1, 0.001, True, 0, False, kUnitLongueur(indUnitDimensions), lErrSaisie, "b1", BlocMessage.Item("ERRVALEUR"), BlocMessage.Item("ERRVALNUM"), BlocMessage.Item("ERRVALHLIM"), tabUnitLongueur(indUnitDimensions), mrMyBac.b1)
            lGlbErreur = lGlbErreur And lErrSaisie
            If Not lErrSaisie Then sDetails = sDetails & SptMsg & BlocErreur.Item("ONDEBAC") & " " & "b1"

            GestionErreurTextBox(txt_b2, Err_BacB2, 0.001, True, 0, False, kUnitLongueur(indUnitDimensions), lErrSaisie, "b2", BlocMessage.Item("ERRVALEUR"), BlocMessage.Item("ERRVALNUM"), BlocMessage.Item("ERRVALHLIM"), tabUnitLongueur(indUnitDimensions), mrMyBac.b2)
            lGlbErreur = lGlbErreur And lErrSaisie
            If Not lErrSaisie Then sDetails = sDetails & SptMsg & BlocErreur.Item("ONDEBAC") & " " & "b2"

            GestionErreurTextBox(txt_e, Err_BacE, 0.001, True, 0, False, kUnitLongueur(indUnitDimensions), lErrSaisie, "e1", BlocMessage.Item("ERRVALEUR"), BlocMessage.Item("ERRVALNUM"), BlocMessage.Item("ERRVALHLIM"), tabUnitLongueur(indUnitDimensions), mrMyBac.e)
            lGlbErreur = lGlbErreur And lErrSaisie
            If Not lErrSaisie Then sDetails = sDetails & SptMsg & BlocErreur.Item("LONDEBAC") & " " & "e"

            GestionErreurTextBox(txt_h, Err_BacH, 0.001, True, 0, False, kUnitLongueur(indUnitDimensions), lErrSaisie, "h", BlocMessage.Item("ERRVALEUR"), BlocMessage.Item("ERRVALNUM"), BlocMessage.Item("ERRVALHLIM"), tabUnitLongueur(indUnitDimensions), mrMyBac.h)
            lGlbErreur = lGlbErreur And lErrSaisie
            If Not lErrSaisie Then sDetails = sDetails & SptMsg & BlocErreur.Item("HONDEBAC") & " " & "h"

            GestionErreurTextBox(txt_FyP, Err_FyP, 0, True, FYMAX, True, kUnitPression(indUnitPression), lErrSaisie, "fyp", BlocMessage.Item("ERRVALEUR"), BlocMessage.Item("ERRVALNUM"), BlocMessage.Item("ERRVALHLIM"), tabUnitPression(indUnitPression), mrMyBac.fy)
            lGlbErreur = lGlbErreur And lErrSaisie

            ' The cross-checks run only if every earlier value parsed, so they never compare
            ' rejected numbers. The deck height may not exceed the typed slab thickness, and b1
            ' and b2 must each be strictly smaller than e. For example, with e = 150, b1 = 150
            ' fails.
            If lGlbErreur Then
                If rEpDalleTmp < mrMyBac.h Then
                    lGlbErreur = False
                    sDetails = sDetails & SptMsg & BlocErreur.Item("HBACLTEPDALLE")
                End If

                If mrMyBac.b1 >= mrMyBac.e Then
                    lGlbErreur = False
                    sDetails = sDetails & SptMsg & RemplaceDollar(BlocErreur.Item("BBACLTENTRAXE"), "b1") & " " & "e"
                End If
                If mrMyBac.b2 >= mrMyBac.e Then
                    lGlbErreur = False
                    sDetails = sDetails & SptMsg & RemplaceDollar(BlocErreur.Item("BBACLTENTRAXE"), "b2") & " " & "e"
                End If
            End If
        End If

        ' The stud height is compared with MyDalle.Epaisseur. If errors are already listed, an
        ' extra line break separates this group from them.
        If opt_Goujons.Checked Then
            If MyDalle.Connecteur.Htot > MyDalle.Epaisseur Then
                If Not lGlbErreur Then sDetails = sDetails & Chr(13)
                sDetails = sDetails & SptMsg & BlocErreur("HGOUJON")
                lGlbErreur = False
            End If
        End If


        '###############################
        'Contrôles supplémentaires pour
        'les connecteurs du bac.

        If MyDalle.dType = cls_Dalle.Enu_TypeDalle.DalleAvecBac Then
            'Cas Bac Prépercé
            If MyDalle.Bac.lBacPreperce Then
                'Deux cas de figure :
                '    - connecteurs style Stud & Sheeting (soudés) DB
                '    - connecteurs style Sheeting (vissés) NDB

                'Connecteur soudé DB
                If MyDalle.Connecteur.Type = Cls_Connecteur.enu_TypeGoujons.GoujonSoude Then
                    'Seul le Stud 3/4 inch est géré
                    If MyDalle.Connecteur.PhiTige < 0.01899F Or MyDalle.Connecteur.PhiTige > 0.02201F Then
                        ' A pre-punched deck with welded studs accepts only a shank diameter
                        ' between 0.01899 and 0.02201. For example, 0.019 passes and 0.016 fails.
                        If Not lGlbErreur Then sDetails = sDetails & Chr(13)
                        sDetails = sDetails & SptMsg & BlocErreur.Item("STUDANDSH")
                        lGlbErreur = False
                    End If
                End If

            Else
                'Connecteur soudé NDB
                'Le stud doit avoir un diamètre inférieur à 20 mm.
                If MyDalle.Connecteur.Type = Cls_Connecteur.enu_TypeGoujons.GoujonSoude Then
                    ' Without pre-punching, the diameter limit applies only to a perpendicular
                    ' deck: anything above 0.02001 fails. A parallel deck gets no diameter check
                    ' here.
                    If MyDalle.Bac.SensPorteur = Cls_Bac.Enu_SensPorteur.Perpendiculaire Then
                        If MyDalle.Connecteur.PhiTige > 0.02001F Then
                            If Not lGlbErreur Then sDetails = sDetails & Chr(13)
                            sDetails = sDetails & SptMsg & BlocErreur.Item("STUDNOSH")
                            lGlbErreur = False
                        End If
                    End If
                End If
            End If

            'Connecteur soudé DB ou NDB
            If MyDalle.Connecteur.Type = Cls_Connecteur.enu_TypeGoujons.GoujonSoude Then
                '2 phi de soubassement
                rDonneeCalle = MyDalle.Connecteur.Htot - MyDalle.Bac.h
                ' The stud projection above the deck is Htot minus the deck height h, compared
                ' with twice the shank diameter. Below 2φ - 0.005 it is an error; between that and
                ' 2φ it is only a warning. For example, with φ = 0.019 the threshold is 2φ =
                ' 0.038: a projection of 0.030 fails, 0.035 warns, and 0.040 passes.
                rTmp = MyDalle.Connecteur.PhiTige

                If rDonneeCalle < 2 * rTmp - 0.005 Then
                    lGlbErreur = False

                    ' The message shows the projection in the user's display unit, with the
                    ' general stud-and-sheeting note appended.
                    sDetails = sDetails & SptMsg & RemplaceDollar(BlocErreur.Item("STUDTOOSHORT"), GetStringInUnit(rDonneeCalle, Enu_TypeVariable.DimensionNDC, 3, 1, True))
                    sDetails = sDetails & Chr(13) & Chr(13) & BlocErreur.Item("STUD_SHEET_1")

                ElseIf rDonneeCalle < 2 * rTmp Then
                    ' Only a flag and a message are set here, so validation still passes. The
                    ' warning appears only if no error is raised.
                    lShowDetails = True
                    sMsgDetails = BlocErreur.Item("STUDINTOLE")
                    sMsgDetails = sMsgDetails & Chr(13) & BlocErreur.Item("STUD_SHEET_1")
                End If
            End If

            ' AndAlso means the check for b1 or b2 below 5/100 runs only when nothing has failed
            ' so far.
            If lGlbErreur AndAlso (MyDalle.Bac.b1 < 5 / 100 Or MyDalle.Bac.b2 < 5 / 100) Then
                lGlbErreur = False
                sDetails = sDetails & SptMsg & BlocErreur.Item("SHEETBBAC")
                sDetails = sDetails & Chr(13) & Chr(13) & BlocErreur.Item("STUD_SHEET_2")
            End If
            '###############################
        End If

        ' A single zone covers the whole span, so zone lengths are checked only with two or three
        ' zones. Each must lie between 0 and the current beam's PorteeH. ValideSaisieTextBox
        ' signals a rejection with a nonzero return.
        If MyDalle.nZones > 1 Then
            For iZone = 0 To MyDalle.nZones - 1
                iWrk = ValideSaisieTextBox(tabTxt_ZonLongueur(iZone), True, 0, True, tabPoutres(iPoutreEnCours).PorteeH / kUnitLongueur(indUnitLongueur), rValeur)
                If iWrk <> 0 Then
                    lGlbErreur = False
                    sDetails = sDetails & SptMsg & RemplaceDollar(BlocErreur.Item("ZONELENGTH"), CStr(iZone + 1))
                End If
            Next iZone
        End If

        ' Spacing textboxes are used unless the deck runs perpendicular. ZONESPACINGMAX is divided by
        ' kUnitLongueur for the current dimension unit before it is compared with the typed text.
        If Not (MyDalle.dType = cls_Dalle.Enu_TypeDalle.DalleAvecBac And MyDalle.Bac.SensPorteur = Cls_Bac.Enu_SensPorteur.Perpendiculaire) Then
            For iZone = 0 To MyDalle.nZones - 1
                iWrk = ValideSaisieTextBox(tabTxt_ZonSpacing(iZone), True, 0, True, ZONESPACINGMAX / kUnitLongueur(indUnitDimensions), rValeur)
                If iWrk <> 0 Then
                    lGlbErreur = False
                    sDetails = sDetails & SptMsg & RemplaceDollar(BlocErreur.Item("ZONESPACING"), CStr(iZone + 1))
                End If
            Next iZone
        End If

        ' The maximum-spacing check runs only when everything else passed, and is measured against
        ' MyDalle.Epaisseur. On a perpendicular deck, the spacing is the rib pitch e times the chosen rib count.
        ' For example, with e = 0.2 and 4 ribs the spacing is 0.8; with a 0.12 slab the limit is 6
        ' × 0.12 = 0.72, so the zone fails.
        If lGlbErreur Then
            'Contrôle des entraxes en fonction d'un maximum

            rTmp = MyDalle.Epaisseur
            lEntraxeTropGrand = False

            For iZone = 0 To MyDalle.nZones - 1
                If Not (MyDalle.dType = cls_Dalle.Enu_TypeDalle.DalleAvecBac And MyDalle.Bac.SensPorteur = Cls_Bac.Enu_SensPorteur.Perpendiculaire) Then
                    rTmpE = MyDalle.ZonEspacement(iZone)
                Else
                    rTmpE = MyDalle.Bac.e * (tabCmb_PasRib(iZone).SelectedIndex + 1)
                End If

                If rTmpE > 6 * rTmp Or rTmpE > ZONESPACINGMAX Then
                    lGlbErreur = False
                    sDetails = sDetails & SptMsg & RemplaceDollar(BlocErreur.Item("ZONESPACING"), CStr(iZone + 1))
                    lEntraxeTropGrand = True
                End If
            Next iZone
            ' The limits note is added once after the loop, however many zones failed.
            If lEntraxeTropGrand Then sDetails = sDetails & Chr(13) & Chr(13) & RemplaceDollar(BlocErreur.Item("ZONESPLIMITS"), GetStringInUnit(6 * rTmp, Enu_TypeVariable.DimensionNDC, 3, 1, True))

        End If

        ' The rebar fy is written straight into MyDalle.RebarFy, whereas the deck values went to
        ' the scratch object.
        GestionErreurTextBox(txt_FyS, Err_FyS, 0, True, FYMAX, True, kUnitPression(indUnitPression), lErrSaisie, "fys", BlocMessage.Item("ERRVALEUR"), BlocMessage.Item("ERRVALNUM"), BlocMessage.Item("ERRVALHLIM"), tabUnitPression(indUnitPression), MyDalle.RebarFy)
        lGlbErreur = lGlbErreur And lErrSaisie

        ' Errors and the warning never both show: the warning appears only when validation
        ' succeeds.
        If Not lGlbErreur Then
            MessageBox.Show(BlocMessage.Item("ERREURSAISIE") & " :" & Chr(13) & sDetails, BlocErreur.Item("ERREURATT"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        ElseIf lShowDetails Then
            UserWarning(sMsgDetails)
        End If

        ValideSaisie = lGlbErreur
    End Function
    ''' <summary>
    ''' Copies MyDalle into the current beam's slab. TransfertFrom reports four flags through its
    ''' last four arguments. If any flag is set, the beam is marked modified and its self-weight is
    ''' recomputed.
    ''' </summary>
    Private Sub TransfertSaisie()
        Dim lErrPoutre As Boolean
        Dim lErrBeton As Boolean
        Dim lErrTolWelding As Boolean
        Dim lErrTolMachining As Boolean

        Call tabPoutres(iPoutreEnCours).Dalle.TransfertFrom(MyDalle, lErrBeton, lErrPoutre, lErrTolWelding, lErrTolMachining)
        If lErrBeton Or lErrTolWelding Or lErrTolMachining Or lErrPoutre Then
            tabPoutres(iPoutreEnCours).EstModifiee()
            tabPoutres(iPoutreEnCours).MAJ_PoidsPropre()
        End If
    End Sub
    ''' <summary>
    ''' Closes without calling TransfertSaisie, so nothing is copied into the beam's slab here.
    ''' </summary>
    Private Sub cmd_Annuler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Annuler.Click
        'Annule la modification de la fenêtre
        'Passage à la fenêtre précédente

        iComWnd = Enu_Fenetre.Annuler
        LastIndexWindow.Dalle = TabControl1.SelectedIndex
        Me.Close()
    End Sub
    ''' <summary>
    ''' The rebar drawing and deck reinforcement groups appear only for a deck that runs
    ''' perpendicular; a solid slab hides them.
    ''' </summary>
    Private Sub MAJ_OrientationBac()
        Dim lVisible As Boolean

        If MyDalle.dType = cls_Dalle.Enu_TypeDalle.DalleAvecBac Then
            lVisible = (MyDalle.Bac.SensPorteur = Cls_Bac.Enu_SensPorteur.Perpendiculaire)
        Else
            lVisible = False
        End If

        grp_DessinRebar.Visible = lVisible
        grp_ArmaBac.Visible = lVisible
    End Sub
    ''' <summary>
    ''' Written straight into MyDalle.Bac. ValideSaisie reads this flag to choose between the
    ''' pre-punched and non-pre-punched stud rules.
    ''' </summary>
    Private Sub chk_BacPrePerce_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chk_BacPrePerce.CheckedChanged
        MyDalle.Bac.lBacPreperce = chk_BacPrePerce.Checked
    End Sub
    ''' <summary>
    ''' A database deck locks the geometry boxes, enables the deck list and gives the boxes the
    ''' database colour; a user-defined deck does the opposite. Outside the build, the list
    ''' selection is restored from IndiceBac. That fires cmb_Bac_SelectedIndexChanged, which reloads
    ''' the geometry.
    ''' </summary>
    Private Sub MAJ_OrigineBac(ByVal lDataBase As Boolean)
        cmb_Bac.Enabled = lDataBase

        txt_b1.ReadOnly = lDataBase
        txt_b2.ReadOnly = lDataBase
        txt_h.ReadOnly = lDataBase
        txt_hpg.ReadOnly = lDataBase
        txt_e.ReadOnly = lDataBase
        txt_FyP.ReadOnly = lDataBase
        If lDataBase Then
            txt_b1.BackColor = ColorTxtBacBase
        Else
            txt_b1.BackColor = ColorTxtBacDim
        End If

        txt_b2.BackColor = txt_b1.BackColor
        txt_e.BackColor = txt_b1.BackColor
        txt_h.BackColor = txt_b1.BackColor
        txt_hpg.BackColor = txt_b1.BackColor
        txt_FyP.BackColor = txt_b1.BackColor
        If Not lBuild Then
            If lDataBase Then cmb_Bac.SelectedIndex = IndiceBac
        End If
    End Sub
    ''' <summary>
    ''' This Boolean overload only enables or disables the deck-related groups. It is separate from
    ''' the parameterless MAJ_Bac, which fills the textboxes.
    ''' </summary>
    Private Sub MAJ_Bac(ByVal lBac As Boolean)
        grp_Sens.Enabled = lBac
        opt_SensParallele.Enabled = lBac
        opt_SensPerpendiculaire.Enabled = lBac
        grp_Bac.Enabled = lBac
        grp_Representation.Enabled = lBac
        etq_EpDalleDessinBac.Visible = lBac
    End Sub
    ''' <summary>
    ''' A lighter refresh than AfficherZones. It only swaps between the spacing textboxes and the
    ''' rib combos and relabels the row; it loads no values and is skipped during the build.
    ''' </summary>
    Private Sub MAJ_Zones()
        Dim lDeckPerpendicular As Boolean
        Dim i As Integer

        If lBuild Then Exit Sub

        'Fait pour ne pas avoir à rentrer trois fois
        'le même code.
        lDeckPerpendicular = MyDalle.dType = cls_Dalle.Enu_TypeDalle.DalleAvecBac And MyDalle.Bac.SensPorteur = Cls_Bac.Enu_SensPorteur.Perpendiculaire
        If lDeckPerpendicular Then
            'Affichage des List box
            For i = 0 To 2
                tabTxt_ZonSpacing(i).Visible = False
                tabCmb_PasRib(i).Visible = (i < MyDalle.nZones)
            Next i
            txt_EspacementLongi.Text = strDisposition

        Else
            'Affichage des Textbox
            For i = 0 To 2
                tabTxt_ZonSpacing(i).Visible = (i < MyDalle.nZones)
                tabCmb_PasRib(i).Visible = False
            Next i
            txt_EspacementLongi.Text = strEspacement
        End If

    End Sub
    ''' <summary>
    ''' Both radio buttons raise this handler, so one switch runs it twice; both passes end in the
    ''' same state. dType is set first because the MAJ_ calls and the row-list refill read it. A
    ''' deck clears and locks the precast-plank option, while a solid slab restores it from
    ''' lPreDalle.
    ''' </summary>
    Private Sub ChangeTypeDalle(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles opt_DalleBac.CheckedChanged, opt_DallePleine.CheckedChanged
        If opt_DalleBac.Checked Then
            MyDalle.dType = cls_Dalle.Enu_TypeDalle.DalleAvecBac
            chk_Predalle.Checked = False
            chk_Predalle.Enabled = False
        Else
            MyDalle.dType = cls_Dalle.Enu_TypeDalle.DallePleine
            chk_Predalle.Checked = lPreDalle
            chk_Predalle.Enabled = True
        End If

        MAJ_Bac(opt_DalleBac.Checked)
        MAJ_Zones()
        MAJ_OrientationBac()
        ' lDefault is True, so each zone's stored row count is reselected and capped when the 3
        ' option disappears.
        RemplirCmbNbRows(MyDalle.dType = cls_Dalle.Enu_TypeDalle.DalleAvecBac And MyDalle.Bac.SensPorteur = Cls_Bac.Enu_SensPorteur.Perpendiculaire And MyDalle.Connecteur.Type = Cls_Connecteur.enu_TypeGoujons.GoujonSoude, True)
    End Sub
    ''' <summary>
    ''' The deck's lBase follows the database option, and the textbox locking follows through
    ''' MAJ_OrigineBac.
    ''' </summary>
    Private Sub ChangeOrigineBac(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles opt_Dimensions.CheckedChanged, opt_DataBase.CheckedChanged
        'Change d'origine de bac (base de donnée ou personnalisé)
        Dim lDataBase As Boolean

        lDataBase = opt_DataBase.Checked
        MyDalle.Bac.lBase = lDataBase
        MAJ_OrigineBac(lDataBase)

    End Sub
    ''' <summary>
    ''' Looks up the deck in ListeBac by its displayed text and copies its geometry into
    ''' MyDalle.Bac. It then fills the textboxes from it and redraws the deck picture. IndiceBac
    ''' keeps the position for MAJ_OrigineBac.
    ''' </summary>
    Private Sub cmb_Bac_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb_Bac.SelectedIndexChanged
        Dim Indice As Integer
        Dim strNomBac As String     'Référence du bac appelé

        'Remplissage des données du bac sélectionné

        Indice = cmb_Bac.SelectedIndex
        strNomBac = cmb_Bac.Text
        IndiceBac = cmb_Bac.SelectedIndex
        MyDalle.Bac.TransfertGeoBac(ListeBac(strNomBac))
        MAJ_Bac()
        img_Bac.Invalidate()
    End Sub
    ''' <summary>
    ''' Fills the deck textboxes from MyDalle.Bac without units, formatted as dimensions, except fy,
    ''' which is formatted as a pressure.
    ''' </summary>
    Public Sub MAJ_Bac()
        txt_b1.Text = GetStringNoUnit(MyDalle.Bac.b1, Enu_TypeVariable.Dimension)
        txt_b2.Text = GetStringNoUnit(MyDalle.Bac.b2, Enu_TypeVariable.Dimension)
        txt_e.Text = GetStringNoUnit(MyDalle.Bac.e, Enu_TypeVariable.Dimension)
        txt_h.Text = GetStringNoUnit(MyDalle.Bac.h, Enu_TypeVariable.Dimension)
        txt_hpg.Text = GetStringNoUnit(MyDalle.Bac.Hauteur_Hpg, Enu_TypeVariable.Dimension)
        txt_FyP.Text = GetStringNoUnit(MyDalle.Bac.fy, Enu_TypeVariable.Pression)
    End Sub
    ''' <summary>
    ''' The parallel option maps to Longitudinal and anything else to Perpendiculaire. The same
    ''' zone, orientation and row-list refresh follows as in ChangeTypeDalle.
    ''' </summary>
    Private Sub GestionChangeSensBac(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles opt_SensParallele.CheckedChanged, opt_SensPerpendiculaire.CheckedChanged
        If opt_SensParallele.Checked Then
            MyDalle.Bac.SensPorteur = Cls_Bac.Enu_SensPorteur.Longitudinal
        Else
            MyDalle.Bac.SensPorteur = Cls_Bac.Enu_SensPorteur.Perpendiculaire
        End If

        MAJ_Zones()
        MAJ_OrientationBac()
        RemplirCmbNbRows(MyDalle.dType = cls_Dalle.Enu_TypeDalle.DalleAvecBac And MyDalle.Bac.SensPorteur = Cls_Bac.Enu_SensPorteur.Perpendiculaire And MyDalle.Connecteur.Type = Cls_Connecteur.enu_TypeGoujons.GoujonSoude, True)
    End Sub

    ''' <summary>
    ''' Full propping is True only when the full-propping option is checked; no propping gives
    ''' False.
    ''' </summary>
    Private Sub GestionChangeEtaiment(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles opt_AucunEtaiement.CheckedChanged, opt_EtaiementTotal.CheckedChanged
        MyDalle.lEtaiement = opt_EtaiementTotal.Checked
    End Sub
    ''' <summary>
    ''' The concrete class is stored as the combo's displayed text.
    ''' </summary>
    Private Sub cmb_Classe_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb_Classe.SelectedIndexChanged
        MyDalle.Beton.Classe = cmb_Classe.Text
    End Sub
End Class
