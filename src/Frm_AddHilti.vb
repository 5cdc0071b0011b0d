Option Explicit On

Imports LorlaZo.Mod_Declarations
Imports LorlaZo.Mod_OutilsGraph

''' <summary>
''' Adds a new shear connector or shows and edits an existing one in Frm_EditHilti.tabHilti, picked
''' by Frm_EditHilti.IndGoujon, where -1 means add and any other value is a 1-based index. On load,
''' InitialisationFenetre fills the boxes and sets the mode, then GestionLangue sets captions, which
''' depend on that mode. While typing, the TextChanged handlers recolour each box and clear its
''' error icon but never set one. OK runs ValideSaisie, which parses the boxes into the private
''' fields; only if every field passes does TransfertSaisie copy those fields into the grid and
''' list.
''' </summary>
Public Class Frm_AddHilti

    ''' <summary>
    ''' True when IndGoujon is -1; TransfertSaisie then appends a new connector instead of
    ''' overwriting entry iStud.
    ''' </summary>
    Private lAdd As Boolean
    ''' <summary>
    ''' Editing is allowed only for new connectors or entries whose own lCustom flag is set;
    ''' otherwise every box is read-only and OK is hidden.
    ''' </summary>
    Private lCustom As Boolean
    ''' <summary>
    ''' Zero-based index into tabHilti, IndGoujon - 1; in add mode it is -2 and is passed as such to
    ''' NouveauLabelValide.
    ''' </summary>
    Private iStud As Integer
    'Booléen de construction de la fenêtre
    Private lBuild As Boolean

    'Valeurs saisies
    Private Etiquette As String
    ''' <summary>
    ''' Set by ValideSaisie in base units; TransfertSaisie reads them, so it must run only after a
    ''' successful ValideSaisie.
    ''' </summary>
    Private HTotal, PRd1, PRd2, PRd3, PRd4 As Double

    ''' <summary>
    ''' One provider per box, in the order label, height, PRd1 to PRd4; the handlers rely on these
    ''' fixed indices.
    ''' </summary>
    Private tabErrPro(5) As ErrorProvider

    ''' <summary>
    ''' Limits are in base units; the handlers divide them by the unit factor, so with a factor of
    ''' 0.001, HTMAX 0.4 becomes 400 in display units.
    ''' </summary>
    Private Const PRDMINI As Double = 0
    Private Const HTMIN As Double = 0.001
    Private Const HTMAX As Double = 0.4

    ''' <summary>
    ''' Filled by GestionLangue from the #FRMADDHILTI section; ValideSaisie reads its error keys, so
    ''' it must be loaded before OK can be used.
    ''' </summary>
    Private Bloc As New Dictionary(Of String, String)
    Private FontNormal As Font
    Private FontIndice As Font

    Private Sub Frm_AddHilti_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Must run first: GestionLangue builds the title from lAdd and lCustom, which this sets.
        InitialisationFenetre()

        GestionLangue()

    End Sub

    Public Sub GestionLangue()

        Dim lf As New cls_LinesOfFile(FileACB.Langue, "#FRMADDHILTI")
        lf.CreationBloc(Bloc)

        Try
            If lAdd Then
                Me.Text = Bloc("TITLEADD")
            ElseIf lCustom Then
                ' Same index as iStud, so the title shows the label of the entry being edited.
                Me.Text = Bloc("TITLEMODIFY") & " : " & Frm_EditHilti.tabHilti(Frm_EditHilti.IndGoujon - 1).Etiquette
            Else
                Me.Text = Bloc("TITLEEDIT") & " : " & Frm_EditHilti.tabHilti(Frm_EditHilti.IndGoujon - 1).Etiquette
            End If
            cmd_Valider.Text = Bloc("OK")
            If lCustom Then
                cmd_Annuler.Text = Bloc("CANCEL")
            Else
                cmd_Annuler.Text = Bloc("CLOSE")
            End If

            etq_Label.Text = Bloc("LABEL")
            etq_Hauteur.Text = Bloc("HTOTAL")
            etq_BetonNormal.Text = Bloc("NORMALCONCRETE")
            etq_BetonLeger.Text = Bloc("LIGHTCONCRETE")

            etq_PRd1.Text = Bloc("LONGIPRD")
            etq_PRd2.Text = Bloc("TRANSVERSEPRD")
            etq_PRd3.Text = Bloc("LONGIPRD")
            etq_PRd4.Text = Bloc("TRANSVERSEPRD")

            etq_UnitHauteur.Text = tabUnitLongueur(indUnitDimensions)
            etq_UnitPRd1.Text = tabUnitForces(0)
            etq_UnitPRd2.Text = tabUnitForces(0)
            etq_UnitPRd3.Text = tabUnitForces(0)
            etq_UnitPRd4.Text = tabUnitForces(0)

        Catch ex As Exception
            ' A missing key stops the remaining captions; those already set are kept.
            Mod_Outils.GestionErreursACB(Me.Name, "GestionLangue", "Probleme dans la lecture des champs langue : " & ex.ToString)
        End Try

    End Sub

    Public Sub InitialisationFenetre()

        Me.Icon = Frm_LorlaZo.Icon
        HelpProvider.HelpNamespace = FileACB.Help

        'Gestion de la police
        FontNormal = New Font(etq_BetonLeger.Font.Name, 8)
        ' Both fonts are used by SymbolePRdPaint to draw the PRd symbols.
        FontIndice = New Font(etq_BetonLeger.Font.Name, 7)

        'Saisie des paramètres géométriques
        lBuild = True

        '---Gestion de la variable d'action en cours---
        lAdd = (Frm_EditHilti.IndGoujon = -1)
        ' Reset so the caller sees Nulle unless Cancel later sets Annuler.
        iComWnd = Enu_Fenetre.Nulle

        'Récupération de l'indice
        iStud = Frm_EditHilti.IndGoujon - 1

        'Supression de la fenetre -> affichage si custom = true
        If lAdd Then
            lCustom = True
        Else
            ' Existing connectors take their editability from the list entry.
            lCustom = Frm_EditHilti.tabHilti(iStud).lCustom
        End If
        cmd_Valider.Visible = lCustom
        If lCustom Then
            ' Enter triggers OK only when that button is shown.
            Me.AcceptButton = cmd_Valider
        End If

        'Définition de la fenêtre suivant la liaison éditée
        txt_Hauteur.ReadOnly = Not lCustom
        txt_Label.ReadOnly = Not lCustom
        txt_PRd1.ReadOnly = Not lCustom
        txt_PRd2.ReadOnly = Not lCustom
        txt_PRd3.ReadOnly = Not lCustom
        txt_PRd4.ReadOnly = Not lCustom


        If Not lCustom Then
            txt_Hauteur.BackColor = ColorFixe.Couleur
            txt_Label.BackColor = ColorFixe.Couleur
            txt_PRd1.BackColor = ColorFixe.Couleur
            txt_PRd2.BackColor = ColorFixe.Couleur
            txt_PRd3.BackColor = ColorFixe.Couleur
            txt_PRd4.BackColor = ColorFixe.Couleur
        End If

        'Affichage des données du box
        Dim cInd As Control
        If lAdd Then
            For Each cInd In Me.Controls
                If TypeOf cInd Is TextBox Then
                    cInd.Text = ""
                End If
            Next
        Else
            With Frm_EditHilti
                'Affiche les information relatives à l'objet sélectionné
                txt_Label.Text = .tabHilti(iStud).Etiquette
                ' GetStringNoUnit turns the stored base value into display-unit text.
                txt_Hauteur.Text = GetStringNoUnit(.tabHilti(iStud).Htot, Enu_TypeVariable.Dimension)
                txt_PRd1.Text = GetStringNoUnit(.tabHilti(iStud).PHiltiRd(0), Enu_TypeVariable.KiloNewton)
                txt_PRd2.Text = GetStringNoUnit(.tabHilti(iStud).PHiltiRd(1), Enu_TypeVariable.KiloNewton)
                txt_PRd3.Text = GetStringNoUnit(.tabHilti(iStud).PHiltiRd(2), Enu_TypeVariable.KiloNewton)
                txt_PRd4.Text = GetStringNoUnit(.tabHilti(iStud).PHiltiRd(3), Enu_TypeVariable.KiloNewton)
            End With
        End If

        Dim i As Integer
        ' Providers are created after the boxes are filled; lBuild keeps the TextChanged handlers
        ' from using them before this point.
        For i = 0 To tabErrPro.GetUpperBound(0)
            tabErrPro(i) = New ErrorProvider
        Next i
        PrepareErreurTextBox(tabErrPro(0), txt_Label, False)
        PrepareErreurTextBox(tabErrPro(1), txt_Hauteur, False)
        PrepareErreurTextBox(tabErrPro(2), txt_PRd1, False)
        PrepareErreurTextBox(tabErrPro(3), txt_PRd2, False)
        PrepareErreurTextBox(tabErrPro(4), txt_PRd3, False)
        PrepareErreurTextBox(tabErrPro(5), txt_PRd4, False)


        ' From here, the text-change handlers validate live.
        lBuild = False

    End Sub

    Private Sub cmd_Annuler_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmd_Annuler.Click
        ' Tells the caller the dialog was cancelled rather than closed normally.
        iComWnd = Enu_Fenetre.Annuler
        Me.Close()
    End Sub

    Private Sub cmd_Valider_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmd_Valider.Click

        ' On failure the form stays open with error icons on the offending boxes and nothing is
        ' written back.
        If ValideSaisie() Then

            TransfertSaisie()
            Me.Close()

        End If

    End Sub

    Private Function ValideSaisie() As Boolean

        Dim bSaisieOk As Boolean
        Dim bOk2 As Boolean

        bSaisieOk = True

        ' A blank label is rejected first; only a non-blank one is checked against the other
        ' labels.
        If txt_Label.Text.Trim = "" Then
            tabErrPro(0).SetError(txt_Label, Bloc("ERRLABEL"))
            bSaisieOk = False
        ElseIf Not Frm_EditHilti.NouveauLabelValide(txt_Label.Text, iStud) Then
            bSaisieOk = False
            tabErrPro(0).SetError(txt_Label, Bloc("ERRLABELBASE"))
        Else
            Etiquette = txt_Label.Text
        End If

        ' Parses the height into HTotal using the length unit factor and sets bOk2; any error is
        ' shown through tabErrPro(1).
        GestionErreurTextBox(txt_Hauteur, tabErrPro(1), HTMIN, True, HTMAX, False, _
                             kUnitLongueur(indUnitDimensions), bOk2, "ht", _
                             BlocMessage("ERRVALEUR"), BlocMessage("ERRVALNUM"), _
                             BlocMessage("ERRVALHLIM"), _
                             tabUnitLongueur(indUnitDimensions), HTotal)
        ' Results are ANDed instead of returning early, so every field is checked and all errors
        ' show at once.
        bSaisieOk = bSaisieOk And bOk2

        ' The resistances use PRDMINI as the lower limit; the upper value 0 is passed with its
        ' flag False.
        GestionErreurTextBox(txt_PRd1, tabErrPro(2), PRDMINI, True, 0, False, _
                             kUnitForces(0), bOk2, "PRd1", _
                             BlocMessage("ERRVALEUR"), BlocMessage("ERRVALNUM"), _
                             BlocMessage("ERRVALHLIM"), _
                             tabUnitForces(0), PRd1)
        bSaisieOk = bSaisieOk And bOk2

        GestionErreurTextBox(txt_PRd2, tabErrPro(3), PRDMINI, True, 0, False, _
                             kUnitForces(0), bOk2, "PRd2", _
                             BlocMessage("ERRVALEUR"), BlocMessage("ERRVALNUM"), _
                             BlocMessage("ERRVALHLIM"), _
                             tabUnitForces(0), PRd2)
        bSaisieOk = bSaisieOk And bOk2

        GestionErreurTextBox(txt_PRd3, tabErrPro(4), PRDMINI, True, 0, False, _
                             kUnitForces(0), bOk2, "PRd3", _
                             BlocMessage("ERRVALEUR"), BlocMessage("ERRVALNUM"), _
                             BlocMessage("ERRVALHLIM"), _
                             tabUnitForces(0), PRd3)
        bSaisieOk = bSaisieOk And bOk2

        GestionErreurTextBox(txt_PRd4, tabErrPro(5), PRDMINI, True, 0, False, _
                             kUnitForces(0), bOk2, "PRd4", _
                             BlocMessage("ERRVALEUR"), BlocMessage("ERRVALNUM"), _
                             BlocMessage("ERRVALHLIM"), _
                             tabUnitForces(0), PRd4)
        bSaisieOk = bSaisieOk And bOk2


        Return bSaisieOk


    End Function

    ''' <summary>
    ''' In add mode this writes both a grid row and a list entry; in edit mode it overwrites the
    ''' entry in place and leaves its lCustom flag unchanged.
    ''' </summary>
    Private Sub TransfertSaisie()

        'Trasfert des données dans le tableau

        If lAdd Then
            'Création de la liaison
            Frm_EditHilti.AddHiltiDansGrille(Etiquette, HTotal, PRd1, PRd2, PRd3, PRd4, True, True)

            'Ajouter aux fin du tableau
            Frm_EditHilti.tabHilti.Add(New Cls_Connecteur(Etiquette, HTotal, PRd1, PRd2, PRd3, PRd4))
            ' Marks the new entry as custom so reopening it allows editing.
            Frm_EditHilti.tabHilti(Frm_EditHilti.tabHilti.Count - 1).lCustom = True
        Else
            With Frm_EditHilti
                .tabHilti(iStud).Etiquette = Etiquette
                .tabHilti(iStud).Htot = HTotal
                .tabHilti(iStud).PHiltiRd(0) = PRd1
                .tabHilti(iStud).PHiltiRd(1) = PRd2
                .tabHilti(iStud).PHiltiRd(2) = PRd3
                .tabHilti(iStud).PHiltiRd(3) = PRd4
            End With
        End If

    End Sub

    ''' <summary>
    ''' Disposes the fonts that the paint handler created in InitialisationFenetre.
    ''' </summary>
    Private Sub Frm_AddHilti_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.FormClosed
        FontNormal.Dispose()
        FontIndice.Dispose()
    End Sub

    Private Sub GestionPRdChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_PRd4.TextChanged, _
                                            txt_PRd3.TextChanged, txt_PRd2.TextChanged, txt_PRd1.TextChanged

        ' Skips validation while InitialisationFenetre fills the boxes.
        If lBuild Then Exit Sub

        'Déclaration des variables
        Dim dValeur As Double
        Dim lCC As Integer

        'Initialisation de la borne inf à zéro pour les pRd
        lCC = ValideSaisieTextBox(sender, True, 0 / kUnitForces(0), False, 0, dValeur)

        If lCC <> 0 Then
            sender.ForeColor = ColorError.Couleur
        Else
            sender.forecolor = ColorOK.Couleur
            ' Matches the sender by name to clear only its own provider; errors are set only by
            ' ValideSaisie.
            Select Case sender.name
                Case txt_PRd1.Name
                    tabErrPro(2).SetError(txt_PRd1, "")
                Case txt_PRd2.Name
                    tabErrPro(3).SetError(txt_PRd2, "")
                Case txt_PRd3.Name
                    tabErrPro(4).SetError(txt_PRd3, "")
                Case txt_PRd4.Name
                    tabErrPro(5).SetError(txt_PRd4, "")
            End Select
        End If

    End Sub

    Private Sub GestionHauteurChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_Hauteur.TextChanged

        If lBuild Then Exit Sub

        'Déclaration des variables
        Dim dValeur As Single
        Dim lCC As Integer

        ' Height limits are converted to display units the same way ValideSaisie applies them.
        lCC = ValideSaisieTextBox(txt_Hauteur, True, HTMIN / kUnitLongueur(indUnitDimensions), False, HTMAX / kUnitLongueur(indUnitDimensions), dValeur)

        If lCC <> 0 Then
            txt_Hauteur.ForeColor = ColorError.Couleur
        Else
            txt_Hauteur.forecolor = ColorOK.Couleur
            tabErrPro(1).SetError(txt_Hauteur, "")
        End If

    End Sub

    Private Sub GestionEtiquetteChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_Label.TextChanged

        If lBuild Then Exit Sub

        ' Only uniqueness is checked live; a blank label is caught on OK.
        If Not Frm_EditHilti.NouveauLabelValide(txt_Label.Text, iStud) Then
            txt_Label.ForeColor = ColorError.Couleur
        Else
            txt_Label.forecolor = ColorOK.Couleur
            tabErrPro(0).SetError(txt_Label, "")
        End If

    End Sub

    Private Sub GestionEnterTextBox(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_Label.Enter, txt_Hauteur.Enter, txt_PRd1.Enter, txt_PRd2.Enter, txt_PRd3.Enter, txt_PRd4.Enter
        ' Late-bound call on the TextBox so typing replaces the whole value.
        sender.selectall()
    End Sub

    Private Sub SymbolePRdPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles img_PRd1.Paint, img_PRd2.Paint, img_PRd3.Paint, img_PRd4.Paint

        Dim HLettre, InterCar, PosYBaseLettre As Single
        Dim p As New Pen(Color.Black)
        Dim HPb, LPb As Single
        Dim iNum As Integer

        ' sender is one of the four PictureBoxes, read late-bound.
        LPb = sender.Width
        HPb = sender.Height

        Dim L_CoteTri As Single = LPb * 0.95F
        Dim L_horiTri As Single = L_CoteTri

        ' Letter height in FontNormal centres the symbol: for a 20-pixel box and a 13-pixel
        ' letter, (20 - 13) / 2 gives 3.5.
        HLettre = e.Graphics.MeasureString("X", FontNormal).Height
        InterCar = HLettre * 0.35

        Dim X_BaseLettre As Single = (HPb - HLettre) / 2

        ' The last character of the name gives the number, so img_PRd3 yields 3; it is converted
        ' implicitly to Integer.
        iNum = sender.name.substring(sender.name.length - 1)

        ' Draws "P" followed by "Rd" plus that digit, so each box shows the symbol for its own
        ' field.
        DrawSymbol(e.Graphics, Brushes.Black, "P", "Rd" & iNum, L_horiTri, X_BaseLettre, InterCar, _
                 False, Enu_Alignement.Droite, FontNormal, FontNormal, FontIndice, 1)

        p.Dispose()

    End Sub

End Class
