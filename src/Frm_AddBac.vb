''' <summary>
''' Dialog for adding, editing or viewing one steel deck sheet. Edits go into the working object
''' MyBac, and the shared list Frm_EditBacAcier.ListeBac only receives them when OK passes
''' ValideSaisie.
''' </summary>
Public Class Frm_AddBac

    ''' <summary>
    ''' Filled by GestionLangue with the language file's #FRMADDSHEET block, keyed by text
    ''' identifiers such as TITLEADD or OK.
    ''' </summary>
    Private Bloc As New Dictionary(Of String, String)
    ''' <summary>
    ''' True when Frm_EditBacAcier.KeyMode is -1, meaning no existing entry was chosen.
    ''' </summary>
    Private lAdd As Boolean          'Création d'une nouvelle forme depuis le début
    ''' <summary>
    ''' When false, the dialog is view-only: fields are read-only and greyed, and the OK button is
    ''' hidden.
    ''' </summary>
    Private lCustom As Boolean       'Est-ce une forme créée par l'utilisateur ou une forme par défaut
    ''' <summary>
    ''' Working sheet that the text boxes update. In edit mode it is filled from the list entry at
    ''' load and handed back to that entry on OK; in add mode this same object is added to the list.
    ''' </summary>
    Private MyBac As New Cls_Bac    'Objet bac
    ''' <summary>
    ''' Kept true while InitialisationFenetre fills the text boxes. This makes the TextChanged
    ''' handlers return at once instead of re-parsing the formatted values into MyBac and
    ''' recolouring the boxes.
    ''' </summary>
    Private lBuild As Boolean = False  'Indicateur de génération, on ne fait rien tant qu'il est vrai
    Private Const BACDIMMINI As Single = 0                 'dimension minimum d'une forme donnée en pourcentage
    ''' <summary>
    ''' Upper bound for b1 and b2, used both in the live check and in ValideSaisie.
    ''' </summary>
    Private Const BACDIMMAXI As Single = 1                 'dimension maximum d'une forme donnée en pourcentage
    ''' <summary>
    ''' Passed to DrawStyle on every repaint to choose which dimension the drawing marks.
    ''' </summary>
    Private VariableBac As Cls_Bac.Enu_VariablesBac        'Quelle variable est sélectionnée?
    Private strEnterLabel As String                        'Message si on sort de l'étiquette sans rien indiquer 
    Private strLabelNonValide As String                    'Message si l'étiquette est déjà en cours d'utilisation

    Private Sub Frm_AddBac_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' InitialisationFenetre must run first, because GestionLangue reads lAdd and lCustom,
        ' which it sets.
        Call InitialisationFenetre()
        Call GestionLangue()
    End Sub
    ''' <summary>
    ''' Gestion des textes suivant la langue choisie
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub GestionLangue()

        ' Reads the language file's #FRMADDSHEET section; CreationBloc then loads it into Bloc.
        Dim MyText As New cls_LinesOfFile(FileACB.Langue, "#FRMADDSHEET")


        MyText.CreationBloc(Bloc)

        ' Bloc.Item throws if a key is missing. The Catch then logs the problem, and every caption
        ' after that key keeps its designer text.
        Try
            'Dimensionnement des textes
            If lAdd Then
                Me.Text = Bloc.Item("TITLEADD")
            ElseIf lCustom Then
                ' Reached only when lAdd is false, so KeyMode points at an existing list entry.
                Me.Text = Bloc.Item("TITLEMODIFY") & " : " & Frm_EditBacAcier.ListeBac.Item(Frm_EditBacAcier.KeyMode).Etiquette
            Else
                Me.Text = Bloc.Item("TITLEEDIT") & " : " & Frm_EditBacAcier.ListeBac.Item(Frm_EditBacAcier.KeyMode).Etiquette
            End If

            cmd_Valider.Text = Bloc.Item("OK")
            If lCustom Then
                ' An editable sheet offers Cancel; a read-only one only needs Close, since nothing
                ' can be saved.
                cmd_Annuler.Text = Bloc.Item("CANCEL")
            Else
                cmd_Annuler.Text = Bloc.Item("CLOSE")
            End If
            grp_Dessin.Text = ""
            grp_Bac.Text = Bloc.Item("PARAMETERS")
            etq_Label.Text = Bloc.Item("LABEL")
            strEnterLabel = Bloc.Item("ERRLABEL")
            strLabelNonValide = Bloc.Item("ERRLABELBASE")

            ' The symbol labels are fixed strings; only the descriptive words come from the
            ' language file.
            etq_b1.Text = "b1 ="
            etq_b2.Text = "b2 ="
            etq_H.Text = "h ="
            etq_Hpg.Text = "hpg ="
            etq_E.Text = "e ="
            etq_Dimensions.Text = Bloc.Item("DIMENSIONS")

            etq_T.Text = Bloc.Item("THICKNESS") & " t ="
            etq_FY.Text = Bloc.Item("YIELD") & " fy ="
            etq_M.Text = Bloc.Item("M") & " M ="
        Catch ex As Exception
            Call GestionErreursACB(Me.Name, "GestionLangue", "Probleme dans la lecture des champs langue")
        End Try

    End Sub
    ''' <summary>
    ''' Initialisation des variables de la fenetre
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub InitialisationFenetre()
        Me.Icon = Frm_LorlaZo.Icon

        Me.HelpProvider1.HelpNamespace = FileACB.Help                             'Texte d'aide associé au formulaire
        ' Defaults the result to cancel, so closing with the title bar or Escape reports no
        ' change. Only a successful OK sets another value.
        iComWnd = Enu_Fenetre.Annuler  'par sécurité


        lBuild = True                                               'Indique qu'il n'y a aucune interaction en cours            
        lAdd = (Frm_EditBacAcier.KeyMode = -1)


        If lAdd Then                                                'Par convention, l'option add programme forcément un bac perso
            lCustom = True
        Else
            lCustom = Frm_EditBacAcier.ListeBac.Item(Frm_EditBacAcier.KeyMode).lCustom
        End If

        cmd_Valider.Visible = lCustom                              'On ne peut pas modifier un bac non custom
        ' AcceptButton is set only when OK is visible, so Enter cannot trigger the hidden button
        ' on a read-only sheet.
        If lCustom Then
            Me.AcceptButton = cmd_Valider
        End If
        txt_b1.ReadOnly = Not lCustom                             'On ne peut pas modifier un bac non custom 
        txt_b2.ReadOnly = Not lCustom                             'On ne peut pas modifier un bac non custom 
        txt_H.ReadOnly = Not lCustom
        txt_Hpg.ReadOnly = Not lCustom
        txt_E.ReadOnly = Not lCustom
        txt_FY.ReadOnly = Not lCustom
        txt_Label.ReadOnly = Not lCustom                          'On ne peut pas modifier l'étiquette d'un bac non custom
        txt_M.ReadOnly = Not lCustom
        txt_T.ReadOnly = Not lCustom

        If Not lCustom Then                                       'Si on consulte un bac qui existe on met les textbox en gris
            txt_b1.BackColor = ColorFixe.Couleur
            txt_b2.BackColor = ColorFixe.Couleur
            txt_H.BackColor = ColorFixe.Couleur
            txt_Hpg.BackColor = ColorFixe.Couleur
            txt_E.BackColor = ColorFixe.Couleur
            txt_FY.BackColor = ColorFixe.Couleur
            txt_Label.BackColor = ColorFixe.Couleur
            txt_M.BackColor = ColorFixe.Couleur
            txt_T.BackColor = ColorFixe.Couleur
        End If

        'Attribuer les dimensions suivant les réglages 
        etq_Unit_E.Text = tabUnitLongueur(indUnitDimensions)
        etq_Unit_b1.Text = tabUnitLongueur(indUnitDimensions)
        etq_Unit_b2.Text = tabUnitLongueur(indUnitDimensions)
        etq_Unit_H.Text = tabUnitLongueur(indUnitDimensions)
        etq_Unit_Hpg.Text = tabUnitLongueur(indUnitDimensions)
        etq_Unit_T.Text = tabUnitLongueur(indUnitDimensions)
        etq_UnitFY.Text = tabUnitPression(indUnitPression)
        ' Mass always uses kg/m2 and is never converted: it is formatted with "0.00" below and
        ' validated with a factor of 1.
        etq_UnitM.Text = "kg/m2"

        'Préparation des signaux d'erreur
        Call PrepareErreurTextBox(Err_Label, txt_Label, True)
        Call PrepareErreurTextBox(Err_b1, txt_b1, False)
        Call PrepareErreurTextBox(Err_b2, txt_b2, False)
        Call PrepareErreurTextBox(Err_E, txt_E, False)
        Call PrepareErreurTextBox(Err_H, txt_H, False)
        Call PrepareErreurTextBox(Err_Hpg, txt_Hpg, False)
        Call PrepareErreurTextBox(Err_T, txt_T, False)
        Call PrepareErreurTextBox(Err_M, txt_M, False)
        Call PrepareErreurTextBox(Err_Fy, txt_FY, False)

        'On charge la forme
        If lAdd Then
            ' A new sheet starts from Cls_Bac's own defaults and is only flagged as custom.
            MyBac.lCustom = True
        Else
            Call MyBac.TransfertBac(Frm_EditBacAcier.ListeBac.Item(Frm_EditBacAcier.KeyMode))
        End If

        'On attribue les valeurs de la forme
        txt_b1.Text = GetStringNoUnit(MyBac.b1, Enu_TypeVariable.Dimension)
        txt_b2.Text = GetStringNoUnit(MyBac.b2, Enu_TypeVariable.Dimension)
        txt_E.Text = GetStringNoUnit(MyBac.e, Enu_TypeVariable.Dimension)
        txt_H.Text = GetStringNoUnit(MyBac.h, Enu_TypeVariable.Dimension)
        txt_Hpg.Text = GetStringNoUnit(MyBac.Hauteur_Hpg, Enu_TypeVariable.Dimension)
        txt_T.Text = GetStringNoUnit(MyBac.t, Enu_TypeVariable.Dimension)
        txt_FY.Text = GetStringNoUnit(MyBac.fy, Enu_TypeVariable.Pression)
        txt_M.Text = Format(MyBac.M, "0.00")
        txt_Label.Text = MyBac.Etiquette
        etq_Etiquette.Text = MyBac.Etiquette                         'Met à jour l'étiquette au dessus du bac
        ' From here on, typing in any box updates MyBac and the drawing live.
        lBuild = False

    End Sub

    Private Sub cmd_Annuler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Annuler.Click
        iComWnd = Enu_Fenetre.Annuler
        Me.Close()

    End Sub

    Private Sub cmd_Valider_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Valider.Click
        If ValideSaisie() Then
            If lAdd Then                                                      'Ajouter le bac à la liste ou le modifier
                ' The list keeps MyBac itself. KeyMode is set to the new last index so the calling
                ' form shows the added sheet.
                Frm_EditBacAcier.ListeBac.Add(MyBac)
                Frm_EditBacAcier.KeyMode = Frm_EditBacAcier.ListeBac.Count - 1        'Le nouveau bac est affiché par défaut 

            Else
                ' Edit mode hands MyBac back to the existing entry, so that entry is only changed
                ' once the whole form passes validation.
                Frm_EditBacAcier.ListeBac.Item(Frm_EditBacAcier.KeyMode).TransfertBac(MyBac)
            End If
            ' Nulle tells the calling form that the list changed.
            iComWnd = Enu_Fenetre.Nulle
            Me.Close()
        End If

    End Sub
    ''' <summary>
    ''' Valide toutes les données saisies
    ''' </summary>
    ''' <returns>Retourne vrai si tout est valide</returns>
    ''' <remarks></remarks>
    Private Function ValideSaisie() As Boolean
        Dim lTmp As Boolean                                                                    'Variable temporaire pour les boites de textes
        Dim lret As Boolean = True

        ' An empty label gets its own message and skips the validity check. The numeric fields are
        ' still checked, so every bad field shows its error icon at once.
        If txt_Label.Text = "" Then                                                            'on ne va pas plus loin 
            lret = False
            Err_Label.SetError(txt_Label, strEnterLabel)
        ElseIf Not Frm_EditBacAcier.IsEtiquetteValide(txt_Label.Text, lAdd) Then
            lret = False
            Err_Label.SetError(txt_Label, strLabelNonValide)
        End If
        ' Each call validates one box and writes its result into lTmp. lret is then ANDed with it,
        ' so one bad field fails the form without stopping the remaining checks. The b1 and b2
        ' bounds of 0.05 to 1 match the live check in BacDimChanged.
        Call GestionErreurTextBox(txt_b1, Err_b1, 0.05, True, BACDIMMAXI, True, kUnitLongueur(indUnitDimensions), lTmp, "b1", BlocMessage.Item("ERRVALEUR"), BlocMessage.Item("ERRVALNUM"), BlocMessage.Item("ERRVALHLIM"), tabUnitLongueur(indUnitDimensions), MyBac.b1)
        lret = lret And lTmp
        Call GestionErreurTextBox(txt_b2, Err_b2, 0.05, True, BACDIMMAXI, True, kUnitLongueur(indUnitDimensions), lTmp, "b2", BlocMessage.Item("ERRVALEUR"), BlocMessage.Item("ERRVALNUM"), BlocMessage.Item("ERRVALHLIM"), tabUnitLongueur(indUnitDimensions), MyBac.b2)
        lret = lret And lTmp
        Call GestionErreurTextBox(txt_H, Err_H, 0, True, 1, True, kUnitLongueur(indUnitDimensions), lTmp, "h", BlocMessage.Item("ERRVALEUR"), BlocMessage.Item("ERRVALNUM"), BlocMessage.Item("ERRVALHLIM"), tabUnitLongueur(indUnitDimensions), MyBac.h)
        lret = lret And lTmp
        Call GestionErreurTextBox(txt_E, Err_E, 0, True, 1, True, kUnitLongueur(indUnitDimensions), lTmp, "e", BlocMessage.Item("ERRVALEUR"), BlocMessage.Item("ERRVALNUM"), BlocMessage.Item("ERRVALHLIM"), tabUnitLongueur(indUnitDimensions), MyBac.e)
        lret = lret And lTmp
        ' t, M and fy take a lower bound of 0 with the upper-limit flag False, the same pattern as
        ' their live checks. Hpg has no call here, so its range is only checked as the user types.
        Call GestionErreurTextBox(txt_T, Err_T, 0, True, 0, False, kUnitLongueur(indUnitDimensions), lTmp, "t", BlocMessage.Item("ERRVALEUR"), BlocMessage.Item("ERRVALNUM"), BlocMessage.Item("ERRVALHLIM"), tabUnitLongueur(indUnitDimensions), MyBac.t)
        lret = lret And lTmp
        Call GestionErreurTextBox(txt_M, Err_M, 0, True, 0, False, 1, lTmp, "M", BlocMessage.Item("ERRVALEUR"), BlocMessage.Item("ERRVALNUM"), BlocMessage.Item("ERRVALHLIM"), "kg/m2", MyBac.M)
        lret = lret And lTmp
        Call GestionErreurTextBox(txt_FY, Err_Fy, 0, True, 0, False, kUnitPression(indUnitPression), lTmp, "fy", BlocMessage.Item("ERRVALEUR"), BlocMessage.Item("ERRVALNUM"), BlocMessage.Item("ERRVALHLIM"), tabUnitPression(indUnitPression), MyBac.fy)
        lret = lret And lTmp
        Return lret
    End Function
    ''' <summary>
    ''' En cas de changement de dimension du bac
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BacDimChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_FY.TextChanged, txt_M.TextChanged, txt_T.TextChanged, txt_Hpg.TextChanged, txt_H.TextChanged, txt_E.TextChanged, txt_b2.TextChanged, txt_b1.TextChanged
        Dim MyVal As Double
        Dim lret As Integer
        Dim minval, maxval As Double
        Dim lenable As Boolean = True
        Dim lAvecSigne As Boolean = True

        ' Ignores the TextChanged events raised while the form fills its own boxes.
        If lBuild Then Exit Sub

        ' sender is late-bound, so the field is identified by control name. Bounds are kept in
        ' stored units and divided by the unit factor, because the user types in display units.
        Select Case sender.name
            Case txt_b1.Name, txt_b2.Name
                lenable = True
                minval = 0.05 / kUnitLongueur(indUnitDimensions)
                maxval = BACDIMMAXI / kUnitLongueur(indUnitDimensions)
                lAvecSigne = True

            Case txt_E.Name, txt_H.Name
                lenable = True
                minval = 0 / kUnitLongueur(indUnitDimensions)
                maxval = 1 / kUnitLongueur(indUnitDimensions)
                lAvecSigne = True

            Case txt_Hpg.Name
                lenable = True
                ' The Hpg range depends on the current h. For example, with h = 0.05 and a factor
                ' of 0.001 the accepted display range is 50 to 60. It is computed from h at the
                ' moment of typing and is not rechecked when h changes later.
                minval = MyBac.h / kUnitLongueur(indUnitDimensions)
                maxval = 1.2 * MyBac.h / kUnitLongueur(indUnitDimensions)
                lAvecSigne = True
            Case txt_T.Name
                lenable = True
                ' maxval stays at 0 for t, M and fy; whether an upper bound applies is left to
                ' ValideSaisieTextBox with lAvecSigne False.
                minval = 0
                lAvecSigne = False

            Case txt_M.Name
                lenable = True
                minval = 0
                lAvecSigne = False

            Case txt_FY.Name
                lenable = True
                minval = 0
                lAvecSigne = False

        End Select
        ' A nonzero return means the text failed parsing or the bounds. It is only coloured as an
        ' error, and MyBac keeps its previous value.
        lret = ValideSaisieTextBox(sender, lenable, minval, lAvecSigne, maxval, MyVal)           'On teste si une erreur apparait

        If lret Then                                                          'Gestion des erreurs
            sender.ForeColor = ColorError.Couleur
        Else
            Select Case sender.name
                Case txt_E.Name
                    MyBac.e = MyVal * kUnitLongueur(indUnitDimensions)
                Case txt_H.Name
                    MyBac.h = MyVal * kUnitLongueur(indUnitDimensions)
                Case txt_Hpg.Name
                    ' MyBac stores the part of Hpg above h rather than Hpg itself. For example,
                    ' with h = 0.05 and a factor of 0.001, typing 58 gives hrs = round(0.058 -
                    ' 0.05, 4) = 0.008.
                    MyBac.hrs = Math.Round(MyVal * kUnitLongueur(indUnitDimensions) - MyBac.h, 4)
                Case txt_b1.Name
                    MyBac.b1 = MyVal * kUnitLongueur(indUnitDimensions)
                Case txt_b2.Name
                    MyBac.b2 = MyVal * kUnitLongueur(indUnitDimensions)
            End Select

            ' Even when a single value parses, the sheet may fail DimensionsOK as a whole. The
            ' drawing is refreshed only when it passes; otherwise the last picture stays.
            If MyBac.DimensionsOK Then
                sender.ForeColor = ColorOK.Couleur
                img_Bac.Invalidate()                                           'On modifie le dessin 
            Else
                sender.forecolor = ColorError.Couleur                         'Erreur
            End If

        End If
        ' Any edit clears that box's icon from the last OK attempt. Icons come back only when
        ' ValideSaisie runs again.
        Select Case sender.name                                               'Gestion des erreurs de saisie
            Case txt_b1.Name : Err_b1.SetError(txt_b1, "")
            Case txt_b2.Name : Err_b2.SetError(txt_b2, "")
            Case txt_E.Name : Err_E.SetError(txt_E, "")
            Case txt_H.Name : Err_H.SetError(txt_H, "")
            Case txt_Hpg.Name : Err_H.SetError(txt_Hpg, "")
            Case txt_M.Name : Err_M.SetError(txt_M, "")
            Case txt_T.Name : Err_T.SetError(txt_T, "")
            Case txt_FY.Name : Err_Fy.SetError(txt_FY, "")
        End Select

    End Sub
    ''' <summary>
    ''' Changement de l'étiquette du bac
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub txt_Label_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_Label.TextChanged
        If lBuild Then Exit Sub

        ' An empty or rejected label leaves MyBac.Etiquette and the caption above the drawing at
        ' their last accepted text. ValideSaisie catches an empty label on OK.
        If txt_Label.Text <> "" Then
            If Frm_EditBacAcier.IsEtiquetteValide(txt_Label.Text, lAdd) Then
                MyBac.Etiquette = txt_Label.Text
                txt_Label.ForeColor = ColorOK.Couleur
                etq_Etiquette.Text = txt_Label.Text
            Else
                txt_Label.ForeColor = ColorError.Couleur
            End If

        End If
        ' Clears any icon left by the last OK attempt as soon as the label changes, whether or not
        ' the new text is valid.
        Err_Label.SetError(txt_Label, "")

    End Sub
    ''' <summary>
    ''' Dessine le bac
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub img_Bac_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles img_Bac.Paint
        ' The profile is drawn only for a sheet that passes DimensionsOK; otherwise the picture
        ' box paints nothing over its background. The drawing is scaled to the box's client size
        ' on every repaint.
        If MyBac.DimensionsOK Then
            Dim MyStr As New strAffichage
            MyBac.DrawStyle(e.Graphics, img_Bac.ClientRectangle.Width, img_Bac.ClientRectangle.Height, 0, 0, MyBac.h * 2, VariableBac, 2, True, False, False, MyStr, False, 0, 0)
        End If

    End Sub

    ''' <summary>
    ''' Si on entre une valeur on l'affiche sur le bac
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub EnterVariableBac(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_b1.Enter, txt_b2.Enter, txt_H.Enter, txt_E.Enter
        Select Case sender.name
            Case txt_b1.Name : VariableBac = Cls_Bac.Enu_VariablesBac.b1
            Case txt_b2.Name : VariableBac = Cls_Bac.Enu_VariablesBac.b2
            Case txt_H.Name : VariableBac = Cls_Bac.Enu_VariablesBac.h
            Case txt_E.Name : VariableBac = Cls_Bac.Enu_VariablesBac.e

        End Select

        Me.img_Bac.Invalidate()

    End Sub
    ''' <summary>
    ''' Lorsque l'on sort d'une textbox on réaffiche le bac sans les grides
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub QuitterVariableBac(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_b1.Leave, txt_b2.Leave, txt_H.Leave, txt_E.Leave
        VariableBac = Cls_Bac.Enu_VariablesBac.Aucune
        Me.img_Bac.Invalidate()

    End Sub

    ''' <summary>
    ''' Si on sélectionne le contenu de la textbox en y arrivant
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub GestionEnterTextBox(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_M.Enter, txt_T.Enter, txt_FY.Enter, txt_H.Enter, txt_Label.Enter, txt_E.Enter, txt_b2.Enter, txt_b1.Enter
        ' Late-bound call on the entered box, so typing replaces the whole value instead of
        ' inserting into it.
        sender.selectall()

    End Sub

End Class
