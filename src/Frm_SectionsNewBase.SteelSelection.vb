Imports System.Collections.Generic

Imports LorlaZo.Calculs
Imports LorlaZo.Mod_Declarations
Imports LorlaZo.Mod_GestionBasesBinaires
Imports LorlaZo.Mod_Outils
Imports LorlaZo.TourETA

Partial Public Class Frm_SectionsNewBase
    Inherits System.Windows.Forms.Form

    Private Sub TransfertLastSectionCustom(ByVal MySection As Cls_Section)
        ' In case of custom Section, we pass the preceding values

        txt_Ht.Text = GetStringNoUnit(MySection.Ht, Enu_TypeVariable.Dimension)
        txt_Bf.Text = GetStringNoUnit(MySection.Bf, Enu_TypeVariable.Dimension)
        txt_Tf.Text = GetStringNoUnit(MySection.Tf, Enu_TypeVariable.Dimension)
        txt_Tw.Text = GetStringNoUnit(MySection.Tw, Enu_TypeVariable.Dimension)
        txt_Rc.Text = GetStringNoUnit(MySection.Rc, Enu_TypeVariable.Dimension)

    End Sub

    Private Sub chk_Symetric_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_Symetric.CheckedChanged
        ' The flag is updated even when the box is unchecked, but both sections are then left as
        ' they are; only later edits stop being mirrored.
        lSymetric = chk_Symetric.Checked

        ' Copies only when the box becomes checked outside a build. The source is the chord
        ' currently shown, so checking it on the bottom tab overwrites the top section with the
        ' bottom one, and the other way round.
        If lSymetric And Not lBuild Then
            ' A custom source section goes through SymetriserUserProfile so the target is also
            ' marked as user-defined. A catalogue source is copied as it is.
            If lCustom Then
                Select Case SelectedChord
                    Case EnuChord.BotChord
                        SymetriserUserProfile(MySectionInf, MySectionSup)

                    Case EnuChord.TopChord
                        SymetriserUserProfile(MySectionSup, MySectionInf)

                    Case Else
                End Select
            Else
                Select Case SelectedChord
                    Case EnuChord.BotChord

                        MySectionSup.TransfertFrom(MySectionInf)

                    Case EnuChord.TopChord

                        MySectionInf.TransfertFrom(MySectionSup)

                    Case Else
                End Select
            End If

            ' Repaints the section drawing so it reflects the copied data.
            img_Section.Invalidate()
        End If
    End Sub

    Private Sub SymetriserUserProfile(ByVal SectionSource As Cls_Section, ByVal SectionCible As Cls_Section)
        ' The target is flagged lUser before the copy, so it is treated as a custom section even
        ' if it came from the catalogue.
        SectionCible.lUser = True
        SectionCible.TransfertFrom(SectionSource)
    End Sub

    Private Sub lnk_Alerte_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnk_Alerte.LinkClicked
        Frm_About.ShowDialog()
    End Sub

    Public Sub RemplissageGrilleProfile(ByVal MyGrille As DataGridView, ByVal Gamme As String, ByRef NbProGrille As Integer)
        Dim ObjProfile As Cls_SectionNew
        Dim MyProfile As KeyValuePair(Of String, Cls_SectionNew)
        Dim lProSoft As Boolean
        Dim lProfileValide As Boolean
        Dim StrProfile As String
        Dim lSoft As Boolean
        Dim CouleurProGrille() As Object = New Object() {Color.LightGray, Color.White}
        Dim IndColor As Integer
        Dim ColorGray As Color = Color.Gray
        Dim i As Integer
        Dim Serie As strucGamme

        ' The caller's build state is saved so this routine can be called inside another build
        ' (AfficheChord) without ending that build early.
        lSoft = lBuild
        lBuild = True
        i = 0
        IndColor = 0

        ' Clearing and refilling happen while lBuild is True, so the grid's SelectionChanged
        ' handler does nothing during the fill.
        MyGrille.Rows.Clear()

        Serie = MyCatalogue.Series.Item(Gamme)
        For Each MyProfile In Serie.Profiles
            lProSoft = MyProfile.Value.lSoft
            ' A profile is listed only if it fits the openings (EstCompatibleACB). Profiles with
            ' lSoft set always pass the first test. The others pass only when
            ' OptionsDataBase.lSoftLimited is False.
            lProfileValide = (lProSoft Or Not OptionsDataBase.lSoftLimited) And EstCompatibleACB(MyProfile.Value)

            If lProfileValide Then
                MyGrille.Rows.Add()

                i += 1
                MyGrille.Rows(i - 1).Height = 19

                ' lSoft profiles get alternating light grey and white rows. The others get solid
                ' grey and a leading "*" on their label. IndColor still advances for grey rows, so
                ' the alternation keeps counting across them.
                If MyProfile.Value.lSoft Then
                    MyGrille.Rows(i - 1).Cells(0).Style.BackColor = CouleurProGrille(IndColor)
                    MyGrille.Rows(i - 1).Cells(1).Style.BackColor = CouleurProGrille(IndColor)
                Else
                    MyGrille.Rows(i - 1).Cells(0).Style.BackColor = ColorGray
                    MyGrille.Rows(i - 1).Cells(1).Style.BackColor = ColorGray
                End If

                If MyProfile.Value.lSoft Then
                    StrProfile = ""
                Else
                    StrProfile = "*"
                End If

                StrProfile &= MyProfile.Value.Etiquette
                MyGrille(0, i - 1).Value = StrProfile

                ' IndColor runs 0, 1, 0, 1 over the listed rows. For example, the third listed
                ' soft profile gets CouleurProGrille(0), which is light grey.
                IndColor += 1
                If IndColor > 1 Then
                    IndColor = 0
                End If
            End If
        Next MyProfile

        lBuild = lSoft
        ' Returns, through the ByRef argument, the number of rows actually listed, which can be
        ' lower than the series size because of the filters.
        NbProGrille = i
    End Sub

    Private Function EstCompatibleACB(ByVal Profile As Cls_SectionNew) As Boolean
        Dim Diam As Double
        Dim HtCentre As Double
        Dim summitC As Double
        Dim Largeur As Double


        ' The result starts True, and each of the three checks below can only set it to False, so
        ' a profile must pass all of them.
        EstCompatibleACB = True

        HtCentre = 0
        ' The reference hole diameter is the larger of two limits: the one derived from the
        ' minimum web-post width and the ratio ALPHAMAXI, and the absolute minimum DIAMETREMINI.
        Diam = Math.Max(WMONTANTMINI / (ALPHAMAXI - 1), DIAMETREMINI)

        ' Criter on top of section for the room for the montants height
        If LimitesACB.lCritere_HauteurProfile Then
            HtCentre = LimitesACB.HauteurProfileMINI
        End If

        ' When the height criterion is off, HtCentre stays 0, so this check rejects no profile
        ' with a non-negative height.
        If Profile.Ht < HtCentre Then EstCompatibleACB = False

        ' Criter on the width of the section for the diameter of the orifices
        Dim W As Double
        Dim TwCompatible As Double

        ' W is the web-post width used for the check: the larger of WMONTANTMINI and ALPHAMINI
        ' times the diameter. TwCompatible combines it with the diameter reduced by twice
        ' DecoupeB.
        W = Math.Max(WMONTANTMINI, ALPHAMINI * Diam)
        TwCompatible = Math.Sqrt((Diam - 2 * DecoupeB) ^ 2 / 4 - W ^ 2 / 4)


        summitC = Diam + 2 * DecoupeC - TwCompatible
        ' The clear height between flanges, Ht - 2·Tf, must reach summitC. For a profile with Ht
        ' 400, Tf 20 and Rc 20, the limits are compared with 360 here and with 400 - 2·(20+20) =
        ' 320 in the next check.
        If Profile.Ht - 2 * Profile.Tf < summitC Then EstCompatibleACB = False

        Largeur = Diam + 2 * DecoupeA - TwCompatible
        If Profile.Ht - 2 * (Profile.Tf + Profile.Rc) < Largeur Then EstCompatibleACB = False
    End Function

    Private Sub GestionChangeProfile(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Grid_ProfilesSup.SelectionChanged
        Dim Serie As String
        Dim Profile As String
        Dim iLigneSelec As Integer
        Dim ColSel As Integer

        ' Mono raises SelectionChanged while the form disposes its grids: nothing to show then.
        If Me.Disposing Then Exit Sub
        ' Programmatic reselection during a build is ignored.
        If lBuild Then Exit Sub

        ' Mono raises SelectionChanged in mid-click with nothing selected, then again with the
        ' clicked row; reselecting the remembered row here would leave two rows selected.
        If Grid_ProfilesSup.SelectedCells.Count = 0 Then
            Exit Sub
        End If
        ' The row is read from the sender, which is Grid_ProfilesSup since this handler is bound
        ' only to it.
        iLigneSelec = sender.SelectedCells(0).RowIndex
        iLignePro = iLigneSelec

        ColSel = iLigneSelec
        Serie = lst_GammeS.Text
        Profile = NettoieNomProfil(Grid_ProfilesSup(0, ColSel).Value.ToString)

        ' The order matters. The section first gets the new dimensions. Then the steel grid is
        ' rebuilt for this profile, and the previous steel is kept if it is still listed, else the
        ' default is chosen. Only then is the selected steel read back into the section. Delivery
        ' data, final values and the drawing follow.
        TransfertSaisieGridProfile(Serie, Profile)

        MAJ_Aciers(Serie, Profile)

        SelectDefaultSteel(False)

        GetAcierFromGrid()

        RemplirDelivery(Serie, Profile)

        MAJ_DonneesFinales()

        img_Section.Invalidate()
    End Sub

    Private Sub TransfertSaisieGridProfile(ByVal Gamme As String, ByVal Profile As String)
        ' In symmetric mode the catalogue profile is written to both chords; otherwise only to the
        ' chord on the current tab.
        If lSymetric Then
            TransfertSaisieGridProfile(Gamme, Profile, MySectionInf)
            TransfertSaisieGridProfile(Gamme, Profile, MySectionSup)
        Else
            Select Case SelectedChord
                Case EnuChord.BotChord
                    TransfertSaisieGridProfile(Gamme, Profile, MySectionInf)

                Case EnuChord.TopChord
                    TransfertSaisieGridProfile(Gamme, Profile, MySectionSup)

                Case Else
            End Select
        End If
    End Sub

    Private Sub TransfertSaisieGridProfile(ByVal Gamme As String, ByVal Profile As String, ByRef MySection As Cls_Section)
        'Passage des données de la grille à l'objet MySection
        Dim i As Integer

        MySection.Gamme = Gamme
        MySection.Etiquette = Profile

        ' Dimensions are read from the catalogue entry found by series and label. The profile must
        ' exist under exactly these keys.
        MySection.Ht = MyCatalogue.Series(Gamme).Profiles(Profile).Ht
        MySection.Bf = MyCatalogue.Series(Gamme).Profiles(Profile).Bf
        MySection.Tf = MyCatalogue.Series(Gamme).Profiles(Profile).Tf
        MySection.Tw = MyCatalogue.Series(Gamme).Profiles(Profile).Tw
        MySection.Rc = MyCatalogue.Series(Gamme).Profiles(Profile).Rc

        ' Copies the profile's per-standard availability flags, entry by entry, into the section
        ' for the nbStandard standards of the catalogue.
        For i = 0 To MyCatalogue.nbStandard - 1
            MySection.iStandard(i) = MyCatalogue.Series(Gamme).Profiles(Profile).IndStandart(i)
        Next i
    End Sub

    Private Sub MAJ_Aciers(ByVal Serie As String, ByVal Profile As String)
        ' The steel filter mode comes from the database options, not from this form.
        MAJ_GridAcier(Serie, Profile, OptionsDataBase.ChoiceSteel)
    End Sub

    Private Function NumberSteelsToDisplay(ByVal Serie As String, ByVal Profile As String, ByVal ChoixSteel As EnuChoiceAcier) As Integer
        Dim nbAciersStandards As Integer

        NumberSteelsToDisplay = 0
        ' Standard steels are counted for this profile first, because three of the five modes use
        ' that count.
        nbAciersStandards = CompteNbAvailSteelProfile(Serie, Profile)

        ' Example with 4 base steels and 3 standard steels available for the profile: AllSteel
        ' gives SteelBase.nbSteels, BaseAndStandardSteels gives 7, BaseIfNoStandardSteel gives 3
        ' (it would give 4 if the standard count were 0), BaseSteelOnly gives 4 and
        ' StandardSteelOnly gives 3.
        Select Case ChoixSteel
            Case EnuChoiceAcier.AllSteel

                'sum des aciers déclarés
                NumberSteelsToDisplay = SteelBase.nbSteels

            Case EnuChoiceAcier.BaseAndStandardSteels

                'nbAcierBase + nbAciersStandards
                NumberSteelsToDisplay = SteelBase.nbAciersBase + nbAciersStandards

            Case EnuChoiceAcier.BaseIfNoStandardSteel

                'nbAcierBase si pas d'aciers Standards
                'sinon nbAciersStandards

                If nbAciersStandards = 0 Then
                    NumberSteelsToDisplay = SteelBase.nbAciersBase
                Else
                    NumberSteelsToDisplay = nbAciersStandards
                End If

            Case EnuChoiceAcier.BaseSteelOnly

                'nbAcierBase

                NumberSteelsToDisplay = SteelBase.nbAciersBase

            Case EnuChoiceAcier.StandardSteelOnly

                'nbAciersStandards

                NumberSteelsToDisplay = nbAciersStandards

        End Select
    End Function

    Private Function CompteNbAvailSteelProfile(ByVal Serie As String, ByVal Profile As String) As Integer
        Dim i As Integer

        CompteNbAvailSteelProfile = 0
        ' Adds the steel count of each standard for which the profile is marked Avail. Standards
        ' absent from SteelBase.nbAciersStandard add nothing. For example, a profile available
        ' under two standards with 3 and 2 steels gives 5.
        For i = 0 To MyCatalogue.nbStandard - 1
            If MyCatalogue.Series(Serie).Profiles(Profile).IndStandart(i) = EnuComp.Avail Then
                If SteelBase.nbAciersStandard.ContainsKey(MyCatalogue.IndexStand(i)) Then
                    CompteNbAvailSteelProfile += SteelBase.nbAciersStandard.Item(MyCatalogue.IndexStand(i))
                End If

            End If
        Next i
    End Function

    Private Function SteelIsToDisplayOld(ByVal Serie As String, ByVal Profile As String, ByVal Nuance As String, ByVal Qualite As String, ByVal Norm As String, ByVal ChoiceAcier As EnuChoiceAcier, ByRef lIsNuanceCompatibleProfile As Boolean) As Boolean
        Dim EpaisseurProfile As Double
        Dim IndStandart As Integer
        Dim lBaseSteel As Boolean

        SteelIsToDisplayOld = True

        'Calcul de l'épaisseur du profile
        EpaisseurProfile = Math.Max(MyCatalogue.Series(Serie).Profiles(Profile).Tf, MyCatalogue.Series(Serie).Profiles(Profile).Tw)

        'Recupération d'infos précédemment calculés
        lBaseSteel = (SteelBase.Grades(Nuance).Qualites(Qualite).ReductionCurv(Norm).iBase = EnuComp.Avail)
        IndStandart = SteelBase.Grades(Nuance).Qualites(Qualite).ReductionCurv(Norm).StIndex
        ' The steel's standard index is mapped through CorIndStd before it is looked up in the
        ' profile's availability array. The result is also returned through the ByRef argument.
        lIsNuanceCompatibleProfile = (MyCatalogue.Series(Serie).Profiles(Profile).IndStandart(MyCatalogue.CorIndStd(IndStandart)) = EnuComp.Avail) ' ret 17/02/10

        'Note : IndStandart n'a pas la même numérotation pour le font du mechant que
        '       le mechanique


        'Vérif de la compatibilité du profile avec le type de config
        'Puis test si l'acier est compatible (acier standard ou pas)
        'et le profil mechanique ou de font
        Select Case ChoiceAcier

            Case EnuChoiceAcier.AllSteel

                SteelIsToDisplayOld = True

            Case EnuChoiceAcier.BaseAndStandardSteels

                SteelIsToDisplayOld = lBaseSteel Or lIsNuanceCompatibleProfile

            Case EnuChoiceAcier.BaseIfNoStandardSteel

                ' (a And Not b) Or b reduces to a Or b, so this mode gives the same result as
                ' BaseAndStandardSteels and BaseSteelOnly here.
                SteelIsToDisplayOld = (lBaseSteel And Not lIsNuanceCompatibleProfile) Or _
                                      lIsNuanceCompatibleProfile 'ret 17/02/10

            Case EnuChoiceAcier.BaseSteelOnly

                SteelIsToDisplayOld = lBaseSteel Or lIsNuanceCompatibleProfile 'ret 17/02/10

            Case EnuChoiceAcier.StandardSteelOnly

                SteelIsToDisplayOld = lIsNuanceCompatibleProfile

        End Select

        'ret 30/01/2010
        Dim ilThinnerSteel As Boolean
        If OptionsDataBase.lNoSteelLowThick Then

            ' With the option on, a steel is kept only if its EpMax covers the profile thickness.
            ' The factor 1.00001 adds a tiny relative margin, so a thickness equal to EpMax is not
            ' rejected because of floating-point rounding.
            ilThinnerSteel = EpaisseurProfile <= SteelBase.Grades(Nuance).Qualites(Qualite).ReductionCurv(Norm).EpMax * 1.00001
            ' contre la chute de la carre à 0,061 de ep
        Else
            ilThinnerSteel = True
        End If

        SteelIsToDisplayOld = SteelIsToDisplayOld And ilThinnerSteel
    End Function

    Private Function SteelIsToDisplay(ByVal Serie As String, ByVal Profile As String, ByVal Nuance As String, ByVal Qualite As String, ByVal Norm As String, ByVal ChoiceAcier As EnuChoiceAcier, ByRef lIsNuanceCompatibleProfile As Boolean) As Boolean
        Dim EpaisseurProfile As Double
        Dim IndStandart() As Integer
        Dim i As Integer

        ' Same inputs as SteelIsToDisplayOld: the larger of Tf and Tw, passed as Single. The
        ' decision itself is made by Mod_GestionBasesBinaires.SteelIsToCompatibleToProfile.
        EpaisseurProfile = Math.Max(MyCatalogue.Series(Serie).Profiles(Profile).Tf, MyCatalogue.Series(Serie).Profiles(Profile).Tw)
        ' The profile's availability flags are copied into a new array of the same upper bound
        ' before being passed on.
        ReDim IndStandart(MyCatalogue.Series(Serie).Profiles(Profile).IndStandart.GetUpperBound(0))

        For i = 0 To MyCatalogue.Series(Serie).Profiles(Profile).IndStandart.GetUpperBound(0)
            IndStandart(i) = MyCatalogue.Series(Serie).Profiles(Profile).IndStandart(i)
        Next i

        Return Mod_GestionBasesBinaires.SteelIsToCompatibleToProfile(CSng(EpaisseurProfile), IndStandart, SteelBase, MyCatalogue.CorIndStd, Nuance, Qualite, Norm, ChoiceAcier, lIsNuanceCompatibleProfile)
    End Function

    Private Sub MAJ_GridAcier(ByVal Serie As String, ByVal Profile As String, ByVal ChoiceSteel As EnuChoiceAcier)
        Dim Nuance As String
        Dim iRank As Integer
        Dim lAvailable As Boolean

        Dim StrNuance As String

        Dim ListSteel As List(Of strucAcierLocal)
        Dim NewAcier As strucAcierLocal
        Dim nbSteel As Integer

        Dim NuanceKeyVal As KeyValuePair(Of String, strucGrade)
        Dim QualiteKeyVal As KeyValuePair(Of String, strucQualite)
        Dim ReducKeyVal As KeyValuePair(Of String, strucReduction)

        Dim lDisplaySteel As Boolean
        Dim lNuanceCompatibleProfile As Boolean

        Dim lSoft As Boolean

        lSoft = lBuild
        ' Rebuilding the steel grid under lBuild keeps GridAciers_SelectionChanged from reading
        ' half-filled rows.
        lBuild = True

        GridAciers.Rows.Clear()
        StrNuance = ""
        Nuance = ""
        lAvailable = True
        iRank = 0

        ListSteel = New List(Of strucAcierLocal)
        nbSteel = 0
        ' Walks every grade, quality and reduction curve in SteelBase order, so entries of one
        ' grade and quality are contiguous in ListSteel. DisplaySteelToScreen relies on that order
        ' to spot group changes.
        For Each NuanceKeyVal In SteelBase.Grades

            For Each QualiteKeyVal In NuanceKeyVal.Value.Qualites
                For Each ReducKeyVal In QualiteKeyVal.Value.ReductionCurv

                    lDisplaySteel = SteelIsToDisplay(Serie, Profile, NuanceKeyVal.Key, QualiteKeyVal.Key, ReducKeyVal.Key, ChoiceSteel, lNuanceCompatibleProfile)
                    If lDisplaySteel Then
                        NewAcier.Nuance = NuanceKeyVal.Key
                        NewAcier.Qualite = QualiteKeyVal.Key
                        NewAcier.Reduc = ReducKeyVal.Key
                        ' NewAcier is reused for each entry; whether the steel suits the profile
                        ' is stored as lAvailable and later decides the row colour.
                        NewAcier.lAvailable = lNuanceCompatibleProfile
                        ListSteel.Add(NewAcier)
                    End If
                Next ReducKeyVal
            Next QualiteKeyVal
        Next NuanceKeyVal

        ' DisplaySteelToScreen may show fewer rows than ListSteel holds; nbSteel receives the
        ' number actually shown.
        DisplaySteelToScreen(ListSteel, nbSteel, ChoiceSteel)

        ' With no steel shown, the reduction-curve picture is hidden, the alert panel appears and
        ' validation is disabled, so the chord cannot be confirmed without a steel.
        If nbSteel = 0 Then
            img_ReductionCurve.Visible = False
            Pan_Alerte.Visible = True
            cmd_Valider.Enabled = False
        Else
            img_ReductionCurve.Visible = True
            img_ReductionCurve.Invalidate()
            Pan_Alerte.Visible = False
            cmd_Valider.Enabled = True
        End If
        lBuild = lSoft
    End Sub

    Private Sub SelectDefaultSteel(ByVal lDefaultImposed As Boolean)
        Select Case SelectedChord
            Case EnuChord.BotChord

                SelectDefaultSteel(MySectionInf, lDefaultImposed)

            Case EnuChord.TopChord

                SelectDefaultSteel(MySectionSup, lDefaultImposed)

        End Select
    End Sub

    ''' <summary>
    ''' Both searches scan the rows with a 1-based counter, so the matching row is at index iRank -
    ''' 1.
    ''' </summary>
    Private Sub SelectDefaultSteel(ByVal MySection As Cls_Section, ByVal lDefaultImposed As Boolean)
        ' lDefaultImposed = Vrai -> Selection forcée de S355J0
        '                   Faux -> Selection de l'acier déja defini MySection.InfoAcier
        '                           Si Pas d'acier alors selection de s355j0
        Dim iRank As Integer
        Dim lOK As Boolean
        Dim lFound As Boolean

        If lDefaultImposed = False Then

            iRank = 0
            lFound = False
            Do While iRank < GridAciers.Rows.Count And lFound = False
                iRank += 1
                ' The stored steel matches only if grade, quality and reduction curve all equal
                ' the trimmed cell texts. The hidden repeated grade and quality texts in
                ' AddLigneTableauAcier keep this lookup working on every row.
                lFound = GridAciers(0, iRank - 1).Value.ToString.Trim = MySection.AcierNew.Nuance And _
                        GridAciers(1, iRank - 1).Value.ToString.Trim = MySection.AcierNew.Qualite And _
                        GridAciers(2, iRank - 1).Value.ToString.Trim = MySection.AcierNew.Reduction
            Loop
            If lFound Then
                GridAciers.CurrentCell = GridAciers(0, iRank - 1)
                lOK = False
            Else
                'On a pas trouver l'acier requis, impératif de choisir S355J0
                lOK = True
            End If

        Else
            lOK = True
        End If

        ' Fallback: the first row whose grade equals GRADEDEFAULT, else the first row. If the grid
        ' is empty, nothing is selected.
        If lOK Then
            iRank = 0
            lFound = False
            Do While iRank < GridAciers.Rows.Count And lFound = False
                iRank += 1
                lFound = GridAciers(0, iRank - 1).Value.ToString.Trim = GRADEDEFAULT
            Loop

            If lFound Then
                GridAciers.CurrentCell = GridAciers(0, iRank - 1)
            Else
                If GridAciers.Rows.Count > 0 Then
                    GridAciers.CurrentCell = GridAciers(0, 0)
                End If
            End If
        End If
    End Sub

    Private Sub DisplaySteelToScreen(ByVal Steels As List(Of strucAcierLocal), ByRef nbSteels As Integer, ByVal Choice As EnuChoiceAcier)
        Dim Nuance As String
        Dim iRank As Integer
        Dim lNewGrade As Boolean
        Dim lNewQualite As Boolean
        Dim QualiteStr As String
        Dim i As Integer
        Dim lBaseAcierProfile As Boolean
        Dim NbAcierBaseProfile As Integer

        NbAcierBaseProfile = 0
        For i = 0 To Steels.Count - 1
            ' Counts the steels flagged as available for the profile.
            If Steels.Item(i).lAvailable Then
                NbAcierBaseProfile += 1
            End If
        Next i

        ' Every steel in the list is shown unless the mode is BaseIfNoStandardSteel and at least
        ' one steel is available; then only the available ones are shown. For example, 5 listed
        ' steels with 2 available give 2 rows in that mode and 5 rows in any other mode.
        lBaseAcierProfile = Not (Choice = EnuChoiceAcier.BaseIfNoStandardSteel) Or ((Choice = EnuChoiceAcier.BaseIfNoStandardSteel) And (NbAcierBaseProfile = 0))

        nbSteels = 0
        iRank = 0
        Nuance = ""
        QualiteStr = ""

        For i = 0 To Steels.Count - 1
            If lBaseAcierProfile Or Steels.Item(i).lAvailable Then
                ' Group changes are detected by comparing with the previously shown row. A new
                ' grade counts as a group start even when the quality text is unchanged.
                lNewGrade = (Steels.Item(i).Nuance <> Nuance)
                lNewQualite = (Steels.Item(i).Qualite <> QualiteStr)

                ' iRank starts at 0 here because MAJ_GridAcier cleared the grid before this call,
                ' so rows are appended from index 0.
                AddLigneTableauAcier(Steels.Item(i), iRank, lNewGrade, lNewQualite)

                nbSteels += 1
                Nuance = Steels.Item(i).Nuance
                QualiteStr = Steels.Item(i).Qualite
            End If
        Next i
    End Sub

    Private Sub AddLigneTableauAcier(ByVal MySteel As strucAcierLocal, ByRef iRank As Integer, ByVal lNewGrade As Boolean, ByVal lNewQualite As Boolean)
        Dim i As Integer
        Dim BackColor As Color

        GridAciers.Rows.Add()
        iRank += 1
        ' The new row is always the last one, at iRank - 1 after the increment.
        GridAciers.Rows(iRank - 1).Height = 19

        If lNewGrade Then
            GridAciers(0, iRank - 1).Value = MySteel.Nuance
            GridAciers(0, iRank - 1).Style.ForeColor = ColorGrade
        Else
            ' Repeated grade and quality texts are still stored but drawn in the grid's background
            ' colour, so only group starts stand out while every row keeps full values for
            ' lookups.
            GridAciers(0, iRank - 1).Value = MySteel.Nuance
            GridAciers(0, iRank - 1).Style.ForeColor = GridAciers.BackgroundColor
        End If

        If lNewGrade Or lNewQualite Then
            GridAciers(1, iRank - 1).Value = MySteel.Qualite

            If MySteel.Qualite = "HISTAR" Then
                GridAciers(1, iRank - 1).Style.ForeColor = ColorGridHI
            Else
                GridAciers(1, iRank - 1).Style.ForeColor = Color.Black
            End If
        Else
            GridAciers(1, iRank - 1).Value = MySteel.Qualite
            GridAciers(1, iRank - 1).Style.ForeColor = GridAciers.BackgroundColor
        End If

        GridAciers(2, iRank - 1).Value = MySteel.Reduc

        'couleur grille en fonction de la disponibilité de l'acier
        If MySteel.lAvailable Then
            BackColor = BClrCompatible
        Else
            BackColor = BClrNotC
        End If

        ' All three cells of the row get the availability colour.
        For i = 0 To 2
            GridAciers(i, iRank - 1).Style.BackColor = BackColor
        Next i
    End Sub

    Private Sub TabChord_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabChord.SelectedIndexChanged
        ' Changing the tab from code during a build does not redisplay the chord.
        If lBuild Then Exit Sub

        ' Tab 0 is the top chord and tab 1 the bottom chord.
        Select Case TabChord.SelectedIndex

            Case 0
                SelectedChord = EnuChord.TopChord

            Case 1
                SelectedChord = EnuChord.BotChord

        End Select

        AfficheChord(SelectedChord)
    End Sub

    Private Sub AfficheChord(ByVal MyChord As EnuChord)
        Select Case MyChord

            Case EnuChord.BotChord

                AfficheChord(MySectionInf)

            Case EnuChord.TopChord

                AfficheChord(MySectionSup)

        End Select
    End Sub

    Private Sub AfficheChord(ByVal MySection As Cls_Section)
        Dim Serie As String
        Dim Profile As String
        Dim lSoft As Boolean
        Dim iLigneGrid As Integer

        lSoft = lBuild
        ' The whole redisplay runs under lBuild, so the grid reselections below do not trigger the
        ' profile and steel handlers. The caller's state is restored at the end.
        lBuild = True

        ' A user-defined section shows the custom panel. Only in expert mode does the series list
        ' switch to the custom entry.
        If MySection.lUser Then
            lCustom = True

            If InfoACB.lExpert Then
                lst_GammeS.Text = strCustom
            End If

            AfficheCustomChord(MySection)
            MAJ_ObjetsProfile()

        Else
            Serie = MySection.Gamme
            Profile = MySection.Etiquette

            lCustom = False

            MAJ_ObjetsProfile()

            ' If the stored series is not in the catalogue, the grids are left as they were, and
            ' only the steel values and final data are refreshed.
            If MyCatalogue.Series.ContainsKey(Serie) Then
                lst_GammeS.Text = Serie

                'Rempli la grille et garde le nb de ligne remplie
                RemplissageGrilleProfile(Grid_ProfilesSup, Serie, iLigneGrid)
                ' The profile grid is refilled for the stored series and the stored profile is
                ' searched by its trimmed label. This match fails for labels that the grid shows
                ' with a leading "*", and the row is then not reselected.
                RemplirDelivery(Serie, Profile)

                'Remet la grille sur le profile choisi
                Dim iLigne As Integer
                Dim lFound As Boolean

                iLigne = 0
                lFound = False
                Do While iLigne < Grid_ProfilesSup.Rows.Count And lFound = False
                    iLigne += 1
                    lFound = Grid_ProfilesSup(0, iLigne - 1).Value.ToString.Trim = Profile
                Loop

                If lFound Then
                    Grid_ProfilesSup.CurrentCell = Grid_ProfilesSup(0, iLigne - 1)
                End If
                ' Remembers the selected profile row, so a later loss of selection can be
                ' recovered in GestionChangeProfile.
                iLignePro = Grid_ProfilesSup.SelectedCells(0).RowIndex

                'Rempli la grille des aciers du gamme
                MAJ_Aciers(Serie, Profile)

                'Remet la grille sur l'acier choisi
                Dim lAcier As Boolean

                iLigne = 0
                lAcier = False
                ' Reselects the section's steel with the same three-column match as
                ' SelectDefaultSteel. If no row matches, the selection left by the grid refill
                ' stays.
                Do While iLigne < GridAciers.Rows.Count And lAcier = False
                    iLigne += 1
                    lAcier = GridAciers(0, iLigne - 1).Value.ToString.Trim = MySection.AcierNew.Nuance And _
                            GridAciers(1, iLigne - 1).Value.ToString.Trim = MySection.AcierNew.Qualite And _
                            GridAciers(2, iLigne - 1).Value.ToString.Trim = MySection.AcierNew.Reduction
                Loop

                If lAcier Then
                    GridAciers.CurrentCell = GridAciers(0, iLigne - 1)
                End If

            End If

        End If

        'Affichage des données profils et aciers
        txt_FyFS.Text = GetStringNoUnit(MySection.AcierNew.FyImpose, Enu_TypeVariable.Pression)
        ' The imposed yield and ultimate strengths are shown without units for both catalogue and
        ' custom sections.
        txt_FuFS.Text = GetStringNoUnit(MySection.AcierNew.FuImpose, Enu_TypeVariable.Pression)

        MAJ_DonneesFinales()

        'Nuances possibles pour la membrure en cours
        MAJNuancesPossibles()


        lBuild = lSoft
    End Sub

    Private Sub AfficheCustomChord(ByVal MySection As Cls_Section)
        txt_Bf.Text = GetStringNoUnit(MySection.Bf, Enu_TypeVariable.Dimension)
        txt_Ht.Text = GetStringNoUnit(MySection.Ht, Enu_TypeVariable.Dimension)
        txt_Rc.Text = GetStringNoUnit(MySection.Rc, Enu_TypeVariable.Dimension)
        txt_Tf.Text = GetStringNoUnit(MySection.Tf, Enu_TypeVariable.Dimension)
        txt_Tw.Text = GetStringNoUnit(MySection.Tw, Enu_TypeVariable.Dimension)
    End Sub

    Private Sub PreparationObjetCustom()
        ' All custom dimension and strength boxes are editable only in expert mode.
        txt_Bf.ReadOnly = Not InfoACB.lExpert
        txt_FuFS.ReadOnly = Not InfoACB.lExpert
        txt_FyFS.ReadOnly = Not InfoACB.lExpert

        txt_Ht.ReadOnly = Not InfoACB.lExpert
        txt_Rc.ReadOnly = Not InfoACB.lExpert
        txt_Tf.ReadOnly = Not InfoACB.lExpert
        txt_Tw.ReadOnly = Not InfoACB.lExpert
    End Sub

    Private Sub MAJ_ObjetsProfile()
        ' Catalogue mode and custom mode are exclusive: the profile grid, steel grid and delivery
        ' data show only for catalogue sections, and the dimension and steel panels only for
        ' custom ones.
        Grid_ProfilesSup.Visible = Not lCustom
        pan_Custom.Visible = lCustom
        pan_Acier.Visible = lCustom

        AfficherGridAciers(Not lCustom)

        GridDelivery.Visible = Not lCustom
        etq_Delivery.Visible = Not lCustom
    End Sub

    Private Sub AfficherGridAciers(ByVal lVisible As Boolean)
        etq_Grade.Visible = lVisible
        etq_Qualite.Visible = lVisible
        etq_ReductionCurve.Visible = lVisible
        GridAciers.Visible = lVisible
        img_ReductionCurve.Visible = lVisible
    End Sub

    Private Sub GridAciers_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GridAciers.SelectionChanged
        If lBuild Then Exit Sub
        ' Leaves on an empty grid, since GetAcierFromGrid needs a row to read.
        If GridAciers.Rows.Count = 0 Then Exit Sub
        ' Mono raises SelectionChanged in mid-click with nothing selected; the clicked row follows.
        If GridAciers.SelectedCells.Count = 0 Then Exit Sub

        ' The selected steel is written to the sections before the grade check and final data are
        ' refreshed, because both read it from the sections.
        GetAcierFromGrid()
        MAJNuancesPossibles()

        MAJ_DonneesFinales()

        img_Section.Invalidate()
        img_ReductionCurve.Invalidate()
    End Sub

    Private Sub GetAcierFromGrid()
        Dim Reduc As String
        Dim iLigne As Integer

        ' With no steel displayable for the profile there is no row to read, and the section keeps
        ' its steel.
        If GridAciers.Rows.Count = 0 Then Exit Sub
        ' If nothing is selected, a row derived from the remembered index is reselected before the
        ' row is read.
        If GridAciers.SelectedCells.Count = 0 Then
            GridAciers(0, iLigneAcier).Selected = True
        End If
        iLigne = GridAciers.SelectedCells(0).RowIndex

        iLigneAcier = iLigne

        Dim Nuance As String
        Dim Qualite As String

        ' Values are trimmed as in the lookups, so the section receives the bare grade, quality
        ' and curve names.
        Nuance = GridAciers(0, iLigne).Value.ToString.Trim
        Qualite = GridAciers(1, iLigne).Value.ToString.Trim
        Reduc = GridAciers(2, iLigne).Value.ToString.Trim

        TransfertGridAcier(Nuance, Qualite, Reduc)
    End Sub

    Private Sub MAJNuancesPossibles()
        Dim Nuance As String
        Dim lNuanceOK As Boolean


        ' In symmetric mode both chords carry the same steel, so the top chord's grade stands for
        ' both.
        If lSymetric Then
            Nuance = MySectionSup.AcierNew.Nuance
        Else
            Select Case SelectedChord
                Case EnuChord.TopChord
                    Nuance = MySectionSup.AcierNew.Nuance


                Case EnuChord.BotChord
                    Nuance = MySectionInf.AcierNew.Nuance


                Case Else
            End Select
        End If

        lNuanceOK = IsMyNuancePossible(Nuance)

        If lSymetric Then
            lNuanceTopOK = lNuanceOK
            lNuanceBotOK = lNuanceOK
        Else
            Select Case SelectedChord
                Case EnuChord.TopChord
                    lNuanceTopOK = lNuanceOK

                Case EnuChord.BotChord
                    lNuanceBotOK = lNuanceOK

                Case Else
            End Select
        End If

        ' And binds tighter than Or here: validation is allowed when both chords pass, or in
        ' expert mode regardless of the grades.
        lNuancePossible = lNuanceTopOK And lNuanceBotOK Or InfoACB.lExpert
        cmd_Valider.Enabled = lNuancePossible

        ' The previous button is only updated while it is visible.
        If cmd_Precedent.Visible Then
            cmd_Precedent.Enabled = lNuancePossible
        End If
    End Sub

    ''' <summary>
    ''' Returns False only when OptionsLogiciel.lNoS235 is set and the grade equals one of
    ''' NuancesExclues; otherwise True. The loop stops at the first match.
    ''' </summary>
    Private Function IsMyNuancePossible(ByVal MyNuance As String) As Boolean
        Dim i As Integer

        IsMyNuancePossible = False
        i = -1
        If OptionsLogiciel.lNoS235 Then
            ' i starts at -1, so the first pass tests entry 0 and the loop ends after the last
            ' index.
            Do While Not IsMyNuancePossible And i < NuancesExclues.GetUpperBound(0)
                i += 1
                IsMyNuancePossible = (MyNuance = NuancesExclues(i))
            Loop
        End If

        IsMyNuancePossible = Not (IsMyNuancePossible)
    End Function

    Private Sub TransfertGridAcier(ByVal Nuance As String, ByVal Qualite As String, ByVal Norme As String)
        'Passage des données de l'acier de la grille à l'objet MySection
        If lSymetric Then

            TransfertGridAcier(Nuance, Qualite, Norme, MySectionInf)
            TransfertGridAcier(Nuance, Qualite, Norme, MySectionSup)

        Else

            Select Case SelectedChord
                Case EnuChord.BotChord

                    TransfertGridAcier(Nuance, Qualite, Norme, MySectionInf)

                Case EnuChord.TopChord

                    TransfertGridAcier(Nuance, Qualite, Norme, MySectionSup)

                Case Else
            End Select
        End If
    End Sub

End Class
