''' <summary>
''' Loads the optimiser limits from LimitesACB into six text boxes and three criterion check boxes.
''' Each valid edit is then written into the matching LocalScp2_ field of the parent Frm_OptionsCAL,
''' not back into LimitesACB. Every TextChanged handler checks its own box and colours it, then
''' reruns ValideSaisie over the whole panel to set the parent's SaisieOKF3 flag and slot 2 of
''' FenetreErreur. The lBuild flag is raised whenever the code itself fills the controls, so those
''' assignments do not re-enter the handlers. Three reset buttons write default values to both the
''' parent fields and the boxes, and Enter in any box asks the parent to close.
''' </summary>
Public Class Frm_OptionsCAL_CalculScope2

    ''' <summary>
    ''' True while Load or a reset button fills the controls. Every TextChanged and CheckedChanged
    ''' handler exits at once while it is set, so text set by code is neither validated nor copied
    ''' to the parent form.
    ''' </summary>
    Private lBuild As Boolean
    ''' <summary>
    ''' Key of this panel's block in Frm_OptionsCAL.BlocLangues.
    ''' </summary>
    Private Const BALISE As String = "OPTCALSCOPE"
    Private strErrValMin As String
    Const WMONTBSUP As Single = 1
    Const WMONTBINF As Single = 0.001
    Const ALPHABSUP As Single = 1.99
    Const ALPHABINF As Single = 1.01
    Const CRIT90BSUP As Single = 200
    Const CRIT90BINF As Single = 10
    Const CRIT7BINF As Single = 1.1
    Const CRIT7BSUP As Single = 10
    Const NBMIN As Integer = 2
    Const NBMAX As Integer = 10
    Const ELANCEMENTMAX As Single = 1000
    Const ELANCEMENTMIN As Single = 10


    ''' <summary>
    ''' Raises lBuild around the whole fill so that assigning Text in InitialiseFenetre does not
    ''' fire the TextChanged handlers; captions are applied before values.
    ''' </summary>
    Private Sub Frm_OptionsCAL_Scope2_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        lBuild = True

        GestionLangue(Frm_OptionsCAL.BlocLangues(BALISE))

        InitialiseFenetre()

        lBuild = False

    End Sub

    ''' <summary>
    ''' Reads from LimitesACB, not from the LocalScp2_ fields the handlers write, so the boxes
    ''' always open on the global limits. Outside expert mode the boxes become read-only in the
    ''' fixed colour and the check boxes are locked ticked.
    ''' </summary>
    Private Sub InitialiseFenetre()

        Dim lExpert As Boolean

        'Positionnement du panel fille sur la fenetre principale
        Frm_OptionsCAL.PositionnePanelFille(Panel1)

        lExpert = InfoACB.lExpert
        img_Expert.Visible = InfoACB.lExpert
        img_Expert.BringToFront()

        txt_NbMiniOuv.Text = Format(LimitesACB.NombreOuverturesMini, "0")
        ' The ratio is stored as a fraction and shown as a percentage: 0.25 appears as 25.0, and
        ' txt_PourcentOuvRebou_TextChanged divides by 100 again.
        txt_PourcentOuvRebou.Text = Format(LimitesACB.RatioOuverturesReboucheesMAXI * 100, "0.0")
        ' Shown in the selected display unit. txt_HauteurProfiles_TextChanged multiplies by
        ' kUnitLongueur(indUnitDimensions) to return to the stored unit, and the unit label beside
        ' the box uses the same index.
        txt_HauteurProfiles.Text = GetStringNoUnit(LimitesACB.HauteurProfileMINI, Enu_TypeVariable.Dimension)
        txt_AireSemelles.Text = Format(LimitesACB.RatioAireSemellesMAXI, "0.00")
        txt_RatioHauteurProfiles.Text = Format(LimitesACB.RatioHauteurProfileMAXI, "0.00")
        chk_HauteurProfiles.Checked = LimitesACB.lCritere_HauteurProfile
        chk_AireSemelles.Checked = LimitesACB.lCritere_RatioAireSemelles
        chk_RatioHauteurProfiles.Checked = LimitesACB.lCritere_RatioHauteurProfile
        ' The box shows the inverse of RatioLTBCourbe: a stored 0.5 displays as 2.00, and
        ' txt_CriterePoutreCourbe_TextChanged stores 1 / value.
        txt_CriterePoutreCourbe.Text = Format(1 / LimitesACB.RatioLTBCourbe, "0.00")
        etq_UnitHauteurProfiles.Text = tabUnitLongueur(indUnitDimensions)

        txt_AireSemelles.ReadOnly = Not (lExpert)
        txt_NbMiniOuv.ReadOnly = Not (lExpert)
        txt_HauteurProfiles.ReadOnly = Not (lExpert)
        txt_RatioHauteurProfiles.ReadOnly = Not (lExpert)
        txt_PourcentOuvRebou.ReadOnly = Not (lExpert)
        img_Expert.Visible = lExpert
        txt_CriterePoutreCourbe.ReadOnly = Not (lExpert)
        If lExpert = False Then
            txt_AireSemelles.BackColor = ColorFixe.Couleur
            txt_NbMiniOuv.BackColor = ColorFixe.Couleur
            txt_HauteurProfiles.BackColor = ColorFixe.Couleur
            txt_RatioHauteurProfiles.BackColor = ColorFixe.Couleur
            txt_PourcentOuvRebou.BackColor = ColorFixe.Couleur
            txt_CriterePoutreCourbe.BackColor = ColorFixe.Couleur
        End If
        ' Load runs once per instance, so each handler is attached once. It is added after the
        ' designer's Handles handlers, so it runs after them.
        If lExpert = False Then
            AddHandler chk_AireSemelles.CheckedChanged, AddressOf UnCheckedInterdit
            AddHandler chk_HauteurProfiles.CheckedChanged, AddressOf UnCheckedInterdit
            AddHandler chk_RatioHauteurProfiles.CheckedChanged, AddressOf UnCheckedInterdit
        End If

        ' Error providers are prepared only in expert mode, where the boxes are editable.
        If InfoACB.lExpert Then
            PrepareErreurTextBox(Err_RatioOuvRebouchees, txt_PourcentOuvRebou, False)
            PrepareErreurTextBox(Err_NbMiniOuv, txt_NbMiniOuv, False)
            PrepareErreurTextBox(Err_HauteurProfile, txt_HauteurProfiles, False)
            PrepareErreurTextBox(Err_AireSemelles, txt_AireSemelles, False)
            PrepareErreurTextBox(Err_RatioHauteur, txt_RatioHauteurProfiles, False)
            PrepareErreurTextBox(Err_PoutreCourbe, txt_CriterePoutreCourbe, False)
        End If

    End Sub

    ''' <summary>
    ''' Fills every caption from the language dictionary. A missing key makes the indexer throw,
    ''' which leaves the remaining captions at their designer text and reports the failure through
    ''' GestionErreursACB.
    ''' </summary>
    Private Sub GestionLangue(ByVal MyBloc As Dictionary(Of String, String))
        'gestion de la langue

        Try


            Me.Text = MyBloc("TITLE")
            etq_Parametres.Text = MyBloc("OPENINGS")
            etq_NombreMiniOuvertures.Text = MyBloc("NBMINICELLS")
            etq_PourcentOuverturesRebouchees.Text = MyBloc("FILLEDOPEN")
            cmd_RetablirOuverturesDefaut.Text = MyBloc("RETABLIR")
            etq_ParamSection.Text = MyBloc("GRPSECTION")
            chk_AireSemelles.Text = MyBloc("RATIOFLANGEAREA")
            chk_HauteurProfiles.Text = MyBloc("PROFILHEIGHT")
            chk_RatioHauteurProfiles.Text = MyBloc("RATIOPROHEIGHT")
            cmd_RetablirDefautCrossSection.Text = MyBloc("RETABLIR")
            etq_ParamCourbes.Text = MyBloc("GRPCURVEDBEAM")
            ' The separator is appended here rather than taken from the language block.
            etq_DistanceMaintienL.Text = MyBloc("CBSPACING") & " :"
            etq_CriterePoutreCourbe.Text = MyBloc("CBCRITERIA")
            cmd_RetablirDefautPoutreCourbe.Text = MyBloc("RETABLIR")

            strErrValMin = MyBloc("ERRVALMIN")
        Catch ex As Exception

            GestionErreursACB(Name, "GestionLangue", "Probleme dans la lecture des champs langue")

        End Try


    End Sub

    Private Sub MAJLangueFenetre()
        'Mise à jour du texte de la fenetre par rapport au  langage selectionné
        Dim MyBloc As Dictionary(Of String, String) = Frm_OptionsCAL.BlocLangues(BALISE)

        GestionLangue(MyBloc)
    End Sub

    ''' <summary>
    ''' Re-ticks any check box the user clears in non-expert mode. Trace: unticking raises
    ''' CheckedChanged, and the Handles handler first writes False to the parent. This handler then
    ''' sets Checked back to True, which raises CheckedChanged again, and the Handles handler writes
    ''' True, so the parent ends on True.
    ''' </summary>
    Private Sub UnCheckedInterdit(ByVal sender As Object, ByVal e As System.EventArgs)

        sender.checked = True

    End Sub


    ''' <summary>
    ''' Resets the opening limits to 4 openings and 0.25 (shown as 25) directly on the parent,
    ''' because lBuild stops the TextChanged handlers from doing it. Colours and error markers are
    ''' cleared by hand for the same reason.
    ''' </summary>
    Private Sub cmd_OuverturesDefaut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_RetablirOuverturesDefaut.Click

        lBuild = True

        Frm_OptionsCAL.LocalScp2_NOMBREOUVERTURESMINI = 4
        txt_NbMiniOuv.Text = Format(4, "0")

        Frm_OptionsCAL.LocalScp2_RATIOOUVERTURESREBOUCHEESMAXI = 0.25
        txt_PourcentOuvRebou.Text = Format(0.25 * 100, "0.")


        txt_PourcentOuvRebou.ForeColor = ColorOK.Couleur
        txt_NbMiniOuv.ForeColor = ColorOK.Couleur

        Err_NbMiniOuv.SetError(txt_NbMiniOuv, "")
        Err_RatioOuvRebouchees.SetError(txt_PourcentOuvRebou, "")

        ' Another box on the panel may still be invalid, so the parent's flags are cleared only
        ' when the whole panel passes.
        If ValideSaisie() Then
            Frm_OptionsCAL.SaisieOKF3 = True
            Frm_OptionsCAL.FenetreErreur(2) = 0
        End If

        lBuild = False

    End Sub

    ''' <summary>
    ''' Resets minimum height to 0.14, flange-area ratio to 4.5 and height ratio to 10 (5 * 2), then
    ''' re-ticks all three criteria.
    ''' </summary>
    Private Sub cmd_RetablirDefautCrossSection_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_RetablirDefautCrossSection.Click


        lBuild = True

        ' The default is in the stored length unit; GetStringNoUnit converts it for display, as at
        ' load.
        Frm_OptionsCAL.LocalScp2_HAUTEURPROFILEMINI = 0.14
        txt_HauteurProfiles.Text = GetStringNoUnit(0.14, Enu_TypeVariable.Dimension)
        Frm_OptionsCAL.LocalScp2_RATIOAIRESEMELLESMAXI = 4.5
        txt_AireSemelles.Text = Format(4.5, "0.00")
        Frm_OptionsCAL.LocalScp2_RATIOHAUTEURPROFILEMAXI = 5 * 2
        txt_RatioHauteurProfiles.Text = Format(5 * 2, "0.00")


        txt_HauteurProfiles.ForeColor = ColorOK.Couleur
        txt_AireSemelles.ForeColor = ColorOK.Couleur
        txt_RatioHauteurProfiles.ForeColor = ColorOK.Couleur

        Err_HauteurProfile.SetError(txt_HauteurProfiles, "")
        Err_AireSemelles.SetError(txt_AireSemelles, "")
        Err_RatioHauteur.SetError(txt_RatioHauteurProfiles, "")

        '' valide la saisie
        If ValideSaisie() Then
            Frm_OptionsCAL.SaisieOKF3 = True
            Frm_OptionsCAL.FenetreErreur(2) = 0
        End If

        'recoche les critères
        Frm_OptionsCAL.LocalScp2_lCritere_RatioAireSemelles = True
        ' The criteria are re-ticked only after ValideSaisie has run, so a box that was unticked
        ' was left out of that check. lBuild keeps the CheckedChanged handlers silent, which is
        ' why each parent flag is set explicitly next to its tick.
        chk_AireSemelles.Checked = True

        Frm_OptionsCAL.LocalScp2_lCritere_HauteurProfile = True
        chk_HauteurProfiles.Checked = True

        Frm_OptionsCAL.LocalScp2_lCritere_RatioHauteurProfile = True
        chk_RatioHauteurProfiles.Checked = True

        lBuild = False


    End Sub

    ''' <summary>
    ''' Restores RATIOLTBCOURBEDEFAUT on the parent and shows its inverse, matching the inverted
    ''' display used at load.
    ''' </summary>
    Private Sub cmd_RetablirDefautPoutreCourbe_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmd_RetablirDefautPoutreCourbe.Click


        lBuild = True

        Frm_OptionsCAL.LocalScp2_RatioLTBCourbe = RATIOLTBCOURBEDEFAUT 'Attention LTBr
        txt_CriterePoutreCourbe.Text = Format(1 / RATIOLTBCOURBEDEFAUT, "0.00")

        txt_CriterePoutreCourbe.ForeColor = ColorOK.Couleur

        Err_PoutreCourbe.SetError(txt_CriterePoutreCourbe, "")


        '' valide la saisie
        If ValideSaisie() Then
            Frm_OptionsCAL.SaisieOKF3 = True
            Frm_OptionsCAL.FenetreErreur(2) = 0
        End If

        lBuild = False

    End Sub

    ''' <summary>
    ''' Accepts 2 to 10. A rejected entry turns red, sets slot 2 of FenetreErreur to 3 and leaves
    ''' the parent's previous value in place. A valid entry is stored, and the parent flags clear
    ''' only if the whole panel is valid.
    ''' </summary>
    Private Sub txt_NbMiniOuv_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_NbMiniOuv.TextChanged

        If lBuild Then Exit Sub

        Dim _value As Single
        Dim _errcode As Integer
        Const VALMIN As Single = 2
        Const VALMAX As Single = 10

        'reinitialise les messages d'erreur
        Err_NbMiniOuv.SetError(txt_NbMiniOuv, "")

        _errcode = ValideSaisieTextBox(sender, True, VALMIN, True, VALMAX, _value)

        ' A non-zero error code converts to True in this If.
        If _errcode Then

            txt_NbMiniOuv.ForeColor = ColorError.Couleur
            Frm_OptionsCAL.SaisieOKF3 = ValideSaisie()
            Frm_OptionsCAL.FenetreErreur(2) = 3
        Else
            txt_NbMiniOuv.ForeColor = ColorOK.Couleur
            Frm_OptionsCAL.LocalScp2_NOMBREOUVERTURESMINI = _value

            '' valide la saisie
            If ValideSaisie() Then
                Frm_OptionsCAL.SaisieOKF3 = True
                Frm_OptionsCAL.FenetreErreur(2) = 0
            End If

        End If

    End Sub

    ''' <summary>
    ''' Accepts 0 to 100 percent; entering 30 stores 0.3 on the parent.
    ''' </summary>
    Private Sub txt_PourcentOuvRebou_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_PourcentOuvRebou.TextChanged

        If lBuild Then Exit Sub

        Dim _value As Single
        Dim _errcode As Integer
        Const VALMIN As Single = 0
        Const VALMAX As Single = 1 * 100

        'reinitialise les messages d'erreur
        Err_RatioOuvRebouchees.SetError(txt_PourcentOuvRebou, "")

        _errcode = ValideSaisieTextBox(sender, True, VALMIN, True, VALMAX, _value)

        If _errcode Then

            txt_PourcentOuvRebou.ForeColor = ColorError.Couleur
            Frm_OptionsCAL.SaisieOKF3 = ValideSaisie()
            Frm_OptionsCAL.FenetreErreur(2) = 3
        Else
            'ok
            txt_PourcentOuvRebou.ForeColor = ColorOK.Couleur
            Frm_OptionsCAL.LocalScp2_RATIOOUVERTURESREBOUCHEESMAXI = _value / 100

            '' valide la saisie
            If ValideSaisie() Then
                Frm_OptionsCAL.SaisieOKF3 = True
                Frm_OptionsCAL.FenetreErreur(2) = 0
            End If

        End If
    End Sub

    ''' <summary>
    ''' Only the lower bound of 1 has its flag set in the call; VALMAX is passed with its flag
    ''' False.
    ''' </summary>
    Private Sub txt_RatioHauteurProfiles_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_RatioHauteurProfiles.TextChanged

        If lBuild Then Exit Sub

        Dim _value As Single
        Dim _errcode As Integer
        Const VALMIN As Single = 1
        Const VALMAX As Single = 0

        'reinitialise les messages d'erreur
        Err_RatioHauteur.SetError(txt_RatioHauteurProfiles, "")

        _errcode = ValideSaisieTextBox(sender, True, VALMIN, False, VALMAX, _value)

        If _errcode Then

            sender.ForeColor = ColorError.Couleur
            Frm_OptionsCAL.SaisieOKF3 = ValideSaisie()
            Frm_OptionsCAL.FenetreErreur(2) = 3
        Else

            sender.ForeColor = ColorOK.Couleur
            Frm_OptionsCAL.LocalScp2_RATIOHAUTEURPROFILEMAXI = _value
            '' valide la saisie
            If ValideSaisie() Then
                Frm_OptionsCAL.SaisieOKF3 = True
                Frm_OptionsCAL.FenetreErreur(2) = 0
            End If

        End If

    End Sub

    ''' <summary>
    ''' Stored after conversion: the entry, in the display unit, is multiplied by the unit factor
    ''' for indUnitDimensions before it reaches the parent.
    ''' </summary>
    Private Sub txt_HauteurProfiles_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_HauteurProfiles.TextChanged

        If lBuild Then Exit Sub

        Dim _value As Single
        Dim _errcode As Integer
        Const VALMIN As Single = 0
        Const VALMAX As Single = 0

        'reinitialise les messages d'erreur
        Err_HauteurProfile.SetError(txt_HauteurProfiles, "")

        _errcode = ValideSaisieTextBox(sender, True, VALMIN, False, VALMAX, _value)

        If _errcode Then

            sender.ForeColor = ColorError.Couleur
            Frm_OptionsCAL.SaisieOKF3 = ValideSaisie()
            Frm_OptionsCAL.FenetreErreur(2) = 3
        Else

            sender.ForeColor = ColorOK.Couleur
            Frm_OptionsCAL.LocalScp2_HAUTEURPROFILEMINI = _value * kUnitLongueur(indUnitDimensions)
            '' valide la saisie
            If ValideSaisie() Then
                Frm_OptionsCAL.SaisieOKF3 = True
                Frm_OptionsCAL.FenetreErreur(2) = 0
            End If

        End If

    End Sub

    ''' <summary>
    ''' Only a lower bound of 1 is flagged, as for the height ratio.
    ''' </summary>
    Private Sub txt_AireSemelles_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_AireSemelles.TextChanged

        If lBuild Then Exit Sub

        Dim _value As Single
        Dim _errcode As Integer
        Const VALMIN As Single = 1
        Const VALMAX As Single = 0

        'reinitialise les messages d'erreur
        Err_AireSemelles.SetError(txt_AireSemelles, "")

        _errcode = ValideSaisieTextBox(sender, True, VALMIN, False, VALMAX, _value)

        If _errcode Then

            sender.ForeColor = ColorError.Couleur
            Frm_OptionsCAL.SaisieOKF3 = ValideSaisie()
            Frm_OptionsCAL.FenetreErreur(2) = 3
        Else

            sender.ForeColor = ColorOK.Couleur
            Frm_OptionsCAL.LocalScp2_RATIOAIRESEMELLESMAXI = _value
            '' valide la saisie
            If ValideSaisie() Then
                Frm_OptionsCAL.SaisieOKF3 = True
                Frm_OptionsCAL.FenetreErreur(2) = 0
            End If

        End If

    End Sub

    ''' <summary>
    ''' The entry is the inverse of the stored ratio: typing 4 stores 1 / 4 = 0.25 on the parent.
    ''' </summary>
    Private Sub txt_CriterePoutreCourbe_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_CriterePoutreCourbe.TextChanged

        If lBuild Then Exit Sub

        Dim _value As Single
        Dim _errcode As Integer
        Const VALMIN As Single = 1
        Const VALMAX As Single = 0

        'reinitialise les messages d'erreur
        Err_PoutreCourbe.SetError(txt_CriterePoutreCourbe, "")

        _errcode = ValideSaisieTextBox(sender, True, VALMIN, False, VALMAX, _value)

        If _errcode Then

            sender.ForeColor = ColorError.Couleur
            Frm_OptionsCAL.SaisieOKF3 = ValideSaisie()
            Frm_OptionsCAL.FenetreErreur(2) = 3
        Else

            sender.ForeColor = ColorOK.Couleur
            Frm_OptionsCAL.LocalScp2_RatioLTBCourbe = 1 / _value
            '' valide la saisie
            If ValideSaisie() Then
                Frm_OptionsCAL.SaisieOKF3 = True
                Frm_OptionsCAL.FenetreErreur(2) = 0
            End If

        End If

    End Sub

    ''' <summary>
    ''' Rechecks every box with GestionErreurTextBox, using the same lower bounds as the matching
    ''' TextChanged handler, and ANDs the results. Each call runs before its And, so every box gets
    ''' its error marker refreshed even after an earlier failure. The three section boxes are
    ''' checked only while their criterion is ticked; the other three are always checked.
    ''' </summary>
    Private Function ValideSaisie() As Boolean
        '___________________________________________________________________________
        '
        ' Fonction de validation de la saisie avant validation ou calcul
        '___________________________________________________________________________
        '

        Dim _isok, lValid As Boolean
        Dim _Value As Single

        lValid = True


        ' nombre des ouvertures mini
        Call GestionErreurTextBox(txt_NbMiniOuv, Err_NbMiniOuv, 2, True, 10, True, 1, _isok, "n min",
                      BlocMessage("ERRVALEUR"), BlocMessage("ERRVALNUM"), _
                      BlocMessage("ERRVALHLIM"), "", _Value)
        lValid = lValid And _isok

        'ratio des ouverture rebouchées admissibles
        Call GestionErreurTextBox(txt_PourcentOuvRebou, Err_RatioOuvRebouchees, 0, True, 100, True, 1, _isok, "percentage",
                     BlocMessage("ERRVALEUR"), BlocMessage("ERRVALNUM"), _
                      BlocMessage("ERRVALHLIM"), "", _Value)
        lValid = lValid And _isok


        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        ' Parametres de sections

        'hauteur de profile min
        If chk_HauteurProfiles.Checked = True Then
            ' The unit factor and unit label are passed here, whereas the unitless boxes pass a
            ' factor of 1.
            Call GestionErreurTextBox(txt_HauteurProfiles, Err_HauteurProfile, 0, True, 0, False, _
                                         kUnitLongueur(indUnitDimensions), _isok, "ht min",
                                          BlocMessage("ERRVALEUR"), BlocMessage("ERRVALNUM"), _
                                          BlocMessage("ERRVALHLIM"), tabUnitLongueur(indUnitDimensions), _Value)
            lValid = lValid And _isok

        End If


        '' flange min Af min
        If chk_AireSemelles.Checked = True Then
            Call GestionErreurTextBox(txt_AireSemelles, Err_AireSemelles, 1, True, 0, False, 1, _isok, "(Afmax/Afmin) max",
                                            BlocMessage("ERRVALEUR"), BlocMessage("ERRVALNUM"), _
                                             BlocMessage("ERRVALHLIM"), "", _Value)
            lValid = lValid And _isok

        End If

        'rapport hauteur max sur hauteur profile min
        If chk_RatioHauteurProfiles.Checked = True Then
            Call GestionErreurTextBox(txt_RatioHauteurProfiles, Err_RatioHauteur, 1, True, 0, False, 1, _isok, "(htmax/htmin) max",
                                           BlocMessage("ERRVALEUR"), BlocMessage("ERRVALNUM"), _
                                            BlocMessage("ERRVALHLIM"), "", _Value)
            lValid = lValid And _isok

        End If


        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        ' Parametres de poutres courbes

        'longeur de maitien
        Call GestionErreurTextBox(txt_CriterePoutreCourbe, Err_PoutreCourbe, 1, True, 0, False, 1, _isok, "(Spacing/Rise) min",
                                       BlocMessage("ERRVALEUR"), BlocMessage("ERRVALNUM"), _
                                        BlocMessage("ERRVALHLIM"), "", _Value)
        lValid = lValid And _isok


        Return lValid

    End Function

    ''' <summary>
    ''' Copies the tick to the parent. This is skipped while lBuild is set, so the resets must set
    ''' the parent flag themselves.
    ''' </summary>
    Private Sub chk_AireSemelles_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_AireSemelles.CheckedChanged

        If lBuild Then Exit Sub
        Frm_OptionsCAL.LocalScp2_lCritere_RatioAireSemelles = chk_AireSemelles.Checked
        RevalideCriteres()

    End Sub

    ''' <summary>
    ''' Reruns ValideSaisie after a criterion tick changes and updates the parent's flags.
    ''' </summary>
    Private Sub RevalideCriteres()

        If ValideSaisie() Then
            Frm_OptionsCAL.SaisieOKF3 = True
            Frm_OptionsCAL.FenetreErreur(2) = 0
        Else
            Frm_OptionsCAL.SaisieOKF3 = False
            Frm_OptionsCAL.FenetreErreur(2) = 3
        End If

    End Sub

    Private Sub chk_HauteurProfiles_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_HauteurProfiles.CheckedChanged

        If lBuild Then Exit Sub
        Frm_OptionsCAL.LocalScp2_lCritere_HauteurProfile = chk_HauteurProfiles.Checked
        RevalideCriteres()

    End Sub

    Private Sub chk_RatioHauteurProfiles_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_RatioHauteurProfiles.CheckedChanged

        If lBuild Then Exit Sub
        Frm_OptionsCAL.LocalScp2_lCritere_RatioHauteurProfile = chk_RatioHauteurProfiles.Checked
        RevalideCriteres()

    End Sub


    ''' <summary>
    ''' Enter pressed while the form itself has focus is handled the same way as in a text box.
    ''' </summary>
    Private Sub Frm_OptionsCAL_CalculScope2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

        GestionKeyEnter(e.KeyCode)

    End Sub

    Private Sub MyTxtBox_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txt_HauteurProfiles.KeyDown, _
                        txt_AireSemelles.KeyDown, txt_NbMiniOuv.KeyDown, txt_PourcentOuvRebou.KeyDown, txt_CriterePoutreCourbe.KeyDown, _
                        txt_RatioHauteurProfiles.KeyDown

        GestionKeyEnter(e.KeyCode)

    End Sub

    ''' <summary>
    ''' Any Enter key hands control to the parent's FermerFenetre; other keys are ignored here.
    ''' </summary>
    Private Sub GestionKeyEnter(ByVal KeyCode As System.Windows.Forms.Keys)

        ' On renvoie l'interception dans la fenetre principale pour le traitement
        If KeyCode = Windows.Forms.Keys.Enter Then

            Call Frm_OptionsCAL.FermerFenetre()

        End If

    End Sub

End Class
