''' <summary>
''' Code-behind for the partial safety factor options page. At Load it copies the factors from the
''' shared Frm_OptionsCAL.LocalGamma into the text boxes. Each later edit is range-checked and, when
''' valid, written back to LocalGamma or to LocalPsi0..2. After each edit the page-wide flags
''' SaisieOKF6 and FenetreErreur are kept up to date. The small PictureBoxes next to the fields are
''' owner-drawn with Greek symbols and subscripts.
''' </summary>
Public Class Frm_OptionsCAL_GammaFactors

    ''' <summary>
    ''' True only while Load runs. The TextChanged handlers exit at once while it is set, so filling
    ''' the boxes from LocalGamma and the psi defaults neither writes values back nor runs
    ''' validation before the error providers are prepared.
    ''' </summary>
    Private lBuild As Boolean            'Aucun evenement en construction de fenetre
    ''' <summary>
    ''' Key that selects this page's block of language strings in Frm_OptionsCAL.BlocLangues.
    ''' </summary>
    Private Const BALISE As String = "OPTCALGAMMA"
    Private strErrValMin As String
    ''' <summary>
    ''' The three fonts are created in InitialiseFenetre and used by every paint handler, so the
    ''' symbols can only be drawn after Load has run.
    ''' </summary>
    Private FontNormal As Font
    Private FontIndice As Font
    Private FontSymbol As Font
    ''' <summary>
    ''' Gray pen used by DrawSep for the two vertical column separators.
    ''' </summary>
    Private MyPen As Pen = New Pen(Color.Gray)
    ''' <summary>
    ''' Localized word for "category", read in GestionLangue. RemplirCmbCategory prefixes each combo
    ''' item with it, and btn_Apply_Click skips exactly its length plus one space to find the
    ''' letter, so both must see the same value.
    ''' </summary>
    Private strCategory As String
    ''' <summary>
    ''' Three-decimal display format for gamma factors, so a stored 1.35 shows as "1.350".
    ''' </summary>
    Private fReel As String = "0.000"
    ''' <summary>
    ''' Rem_ fields hold the designer positions of the lower slab fields and their symbols, captured
    ''' once at Load. MAJ_GammaV2Avail moves fields between these slots.
    ''' </summary>
    Private Rem_txtGammaP As Point
    Private Rem_txtGammaS As Point
    Private Rem_txtGammaV2 As Point
    Private Rem_imgGammaV2 As Point
    Private Rem_imgGammaP As Point
    Private Rem_imgGammaS As Point

    'Valeurs par defaut
    Private Const GAMMAMIN As Single = 1
    ''' <summary>
    ''' Allowed ranges: every gamma factor is checked against 1..2 and every psi factor against
    ''' 0..1, both by the per-edit handlers and by ValideSaisie.
    ''' </summary>
    Private Const GAMMAMAX As Single = 2
    Private Const PSIMIN As Single = 0
    Private Const PSIMAX As Single = 1

    ''' <summary>
    ''' Load sequence: block events, apply the language strings, fill the controls, then allow
    ''' events again. GestionLangue must run before InitialiseFenetre because RemplirCmbCategory
    ''' builds its items from strCategory.
    ''' </summary>
    Private Sub Frm_OptionsCAL_Scope2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lBuild = True
        GestionLangue(Frm_OptionsCAL.BlocLangues(BALISE))
        InitialiseFenetre()
        lBuild = False
    End Sub

    ''' <summary>
    ''' Fills the page from shared state. The order matters: the reference positions are saved
    ''' before AfficherGamma can move fields, and the fonts exist before any paint.
    ''' </summary>
    Private Sub InitialiseFenetre()
        Dim lExpert As Boolean

        Frm_OptionsCAL.PositionnePanelFille(Panel1)

        lExpert = InfoACB.lExpert

        'Position ref des champs
        Rem_txtGammaP = txt_GammaP.Location
        ' The reference locations here and just above must be read before AfficherGamma calls
        ' MAJ_GammaV2Avail. That call may shift the slab fields, and reading the locations later
        ' would record the shifted slots as originals.
        Rem_txtGammaS = txt_GammaS.Location
        Rem_txtGammaV2 = txt_GammaV2.Location
        Rem_imgGammaP = img_GammaP.Location
        Rem_imgGammaS = img_GammaS.Location
        Rem_imgGammaV2 = img_GammaV2.Location

        'Polices
        Me.FontNormal = New Font(txt_GammaGInf.Font.Name, 8)
        ' Normal and subscript fonts reuse the text box font family at 8 and 7 points. The
        ' subscript is drawn one point smaller.
        Me.FontIndice = New Font(txt_GammaGInf.Font.Name, 7)
        ' In the Symbol typeface the Latin letters "g" and "y" render as Greek gamma and psi,
        ' which is why the paint handlers pass those letters.
        Me.FontSymbol = New Font("Symbol", 9)

        ' The combo is filled and the psi boxes get the two-decimal default values. Because lBuild
        ' is still True, these defaults do not reach LocalPsi0..2 here.
        RemplirCmbCategory()
        txt_Q1Psi0.Text = Format(Psi0Defaut, "0.00")
        txt_Q1Psi1.Text = Format(Psi1Defaut, "0.00")
        txt_Q1Psi2.Text = Format(Psi2Defaut, "0.00")

        ' Loads the gamma boxes and the two-value checkbox from LocalGamma, and sets the slab
        ' layout to match.
        AfficherGamma()

        '---------------------------------------------------------
        'Preparation des erreurs
        '---------------------------------------------------------
        PrepareErreurTextBox(Me.Err_GammaGInf, Me.txt_GammaGInf, False)
        ' Pairs each text box with its own ErrorProvider. These are the same pairs that
        ' ValideSaisie and the change handlers later set and clear.
        PrepareErreurTextBox(Me.Err_GammaGSup, Me.txt_GammaGSup, False)
        PrepareErreurTextBox(Me.Err_GammaQ, Me.txt_GammaQ, False)

        PrepareErreurTextBox(Me.Err_GammaM0, Me.txt_GammaM0, False)
        PrepareErreurTextBox(Me.Err_GammaM1, Me.txt_GammaM1, False)
        PrepareErreurTextBox(Me.Err_GammaM2, Me.txt_GammaM2, False)
        PrepareErreurTextBox(Me.Err_GammaMFeu, Me.txt_GammaMFeu, False)

        PrepareErreurTextBox(Me.Err_GammaC, Me.txt_GammaC, False)
        PrepareErreurTextBox(Me.Err_GammaV, Me.txt_GammaV, False)
        PrepareErreurTextBox(Me.Err_GammaCFeu, Me.txt_GammaCFeu, False)
        PrepareErreurTextBox(Me.Err_GammaVFeu, Me.txt_GammaVFeu, False)
        ' The second shear factor box is paired with its provider only in expert mode.
        If InfoACB.lExpert Then
            PrepareErreurTextBox(Me.Err_GammaV2, Me.txt_GammaV2, False)
        End If
        PrepareErreurTextBox(Me.Err_GammaS, Me.txt_GammaS, False)
        PrepareErreurTextBox(Me.Err_GammaP, Me.txt_GammaP, False)


        PrepareErreurTextBox(Me.Err_Q1Psi0, Me.txt_Q1Psi0, False)
        PrepareErreurTextBox(Me.Err_Q1Psi1, Me.txt_Q1Psi1, False)
        PrepareErreurTextBox(Me.Err_Q1Psi2, Me.txt_Q1Psi2, False)

    End Sub

    ''' <summary>
    ''' Copies all fourteen gamma values and the lDiffGammaV flag from the shared LocalGamma into
    ''' the controls, formatting each with fReel. During Load, the TextChanged events this raises
    ''' are ignored because lBuild is True.
    ''' </summary>
    Private Sub AfficherGamma()

        txt_GammaGSup.Text = Format(Frm_OptionsCAL.LocalGamma.GammaGSup, fReel)
        txt_GammaGInf.Text = Format(Frm_OptionsCAL.LocalGamma.GammaGInf, fReel)
        txt_GammaQ.Text = Format(Frm_OptionsCAL.LocalGamma.GammaQ, fReel)
        txt_GammaM0.Text = Format(Frm_OptionsCAL.LocalGamma.GammaM0, fReel)
        txt_GammaM1.Text = Format(Frm_OptionsCAL.LocalGamma.GammaM1, fReel)
        txt_GammaM2.Text = Format(Frm_OptionsCAL.LocalGamma.GammaM2, fReel)
        txt_GammaMFeu.Text = Format(Frm_OptionsCAL.LocalGamma.GammaMFeu, fReel)
        txt_GammaC.Text = Format(Frm_OptionsCAL.LocalGamma.GammaC, fReel)
        txt_GammaS.Text = Format(Frm_OptionsCAL.LocalGamma.GammaS, fReel)
        txt_GammaP.Text = Format(Frm_OptionsCAL.LocalGamma.GammaP, fReel)
        txt_GammaV.Text = Format(Frm_OptionsCAL.LocalGamma.GammaV, fReel)
        txt_GammaCFeu.Text = Format(Frm_OptionsCAL.LocalGamma.GammaCFeu, fReel)
        txt_GammaVFeu.Text = Format(Frm_OptionsCAL.LocalGamma.GammaVFeu, fReel)
        txt_GammaV2.Text = Format(Frm_OptionsCAL.LocalGamma.GammaV2, fReel)
        ' CheckedChanged is not guarded by lBuild, so when this assignment changes the box its
        ' handler writes the same flag back and relays out the fields. The event fires only on a
        ' change, so the explicit call below still sets the layout when the flag equals the
        ' current box state.
        chk_DoubleGammaV.Checked = Frm_OptionsCAL.LocalGamma.lDiffGammaV


        MAJ_GammaV2Avail(Frm_OptionsCAL.LocalGamma.lDiffGammaV)


    End Sub

    ''' <summary>
    ''' Sets every caption from the language block by key. Dictionary.Item throws on a missing key.
    ''' The exception is caught and reported through GestionErreursACB, and every caption after the
    ''' failing key keeps its designer text, including strCategory if the failure comes before it.
    ''' </summary>
    Private Sub GestionLangue(ByVal MyBloc As Dictionary(Of String, String))
        Try
            '----------------------------------------------------
            'Loads Factors
            '----------------------------------------------------
            Me.etq_Loads.Text = MyBloc.Item("GRPLOADS")
            Me.etq_PsiAccompagnement.Text = MyBloc.Item("ACCOMPFACTORS")
            Me.etq_QWarning.Text = MyBloc.Item("ACCOMPDEFAULT")
            btn_Apply.Text = MyBloc.Item("APPLY")
            etq_ApplyTable.Text = MyBloc.Item("IMPORT")
            strCategory = MyBloc.Item("CATEGORY")
            ' The trailing space separates the "for" label from the combo text.
            etq_Pour.Text = MyBloc.Item("FOR") & " "

            '----------------------------------------------------
            'Resistance Factors
            '----------------------------------------------------
            etq_GammaM.Text = MyBloc.Item("GRPRESISTANCES")

            etq_Steel.Text = MyBloc.Item("TABGSTEEL")
            etq_Beton.Text = MyBloc.Item("TABGSLAB")
            etq_Incendie.Text = MyBloc.Item("TABGFIRE")
            chk_DoubleGammaV.Text = MyBloc.Item("GAMMAV2V")

            etq_Warning.Text = MyBloc.Item("INFO")

            etq_WarningMain.Text = MyBloc.Item("INFOEQ")

        Catch ex As Exception
            GestionErreursACB(Me.Name, "GestionLangue", "Probleme dans la lecture des champs langue")
        End Try

    End Sub
    ''' <summary>
    ''' Builds seven items, "&lt;strCategory&gt; A" through "&lt;strCategory&gt; G"; with
    ''' strCategory "Category", the first is "Category A". It then selects the first item so
    ''' btn_Apply_Click always has a selection.
    ''' </summary>
    Private Sub RemplirCmbCategory()
        cmb_Category.Items.Clear()
        cmb_Category.Items.Add(strCategory & " A")
        cmb_Category.Items.Add(strCategory & " B")
        cmb_Category.Items.Add(strCategory & " C")
        cmb_Category.Items.Add(strCategory & " D")
        cmb_Category.Items.Add(strCategory & " E")
        cmb_Category.Items.Add(strCategory & " F")
        cmb_Category.Items.Add(strCategory & " G")
        cmb_Category.SelectedIndex = 0
    End Sub
    Private Sub MAJLangueFenetre()
        Dim MyBloc As Dictionary(Of String, String) = Frm_OptionsCAL.BlocLangues(BALISE)
        GestionLangue(MyBloc)
    End Sub
 
    ''' <summary>
    ''' Not guarded by lBuild, so it also runs when AfficherGamma sets the box. It stores the flag
    ''' in LocalGamma, shows or hides the second shear field, and repaints img_GammaV. That symbol's
    ''' subscript switches between "V" and "V,1" according to the flag just stored.
    ''' </summary>
    Private Sub chk_DoubleGammaV_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_DoubleGammaV.CheckedChanged
        Dim lDiffGammaV As Boolean

        lDiffGammaV = CBool(chk_DoubleGammaV.Checked)
        Frm_OptionsCAL.LocalGamma.lDiffGammaV = lDiffGammaV

        MAJ_GammaV2Avail(lDiffGammaV)

        img_GammaV.Invalidate()

        If Not lBuild Then
            Frm_OptionsCAL.SaisieOKF6 = ValideSaisie()
            If Frm_OptionsCAL.SaisieOKF6 Then
                Frm_OptionsCAL.FenetreErreur.Item(5) = 0
            Else
                Frm_OptionsCAL.FenetreErreur.Item(5) = 6
            End If
        End If

    End Sub
    ''' <summary>
    ''' Loads the psi0, psi1 and psi2 values for the chosen load category into the three psi boxes.
    ''' Because lBuild is False by then, each assignment raises GestionPsiGhanged, which validates
    ''' the value and stores it in LocalPsi0..2.
    ''' </summary>
    Private Sub btn_Apply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Apply.Click
        Dim Psi0, Psi1, Psi2 As Double
        Dim Mycategory As String

        ' Strips the localized prefix and the space to keep only the letter. With strCategory
        ' "Category" (8 characters), "Category C".Substring(9, 1) gives "C".
        Mycategory = cmb_Category.Text.Substring(strCategory.Length + 1, 1)
        Select Case Mycategory
            Case "A", "B"
                Psi0 = 0.7
                Psi1 = 0.5
                Psi2 = 0.3
            Case "C", "D", "F"
                Psi0 = 0.7
                Psi1 = 0.7
                Psi2 = 0.6
            ' Category E gives 1.00, 0.90 and 0.80. Category G below uses the same three values as
            ' A and B.
            Case "E"
                Psi0 = 1
                Psi1 = 0.9
                Psi2 = 0.8
            Case "G"
                Psi0 = 0.7
                Psi1 = 0.5
                Psi2 = 0.3
        End Select

        ' Two-decimal text, so 0.7 appears as "0.70" and 1 as "1.00".
        txt_Q1Psi0.Text = Format(Psi0, "0.00")
        txt_Q1Psi1.Text = Format(Psi1, "0.00")
        txt_Q1Psi2.Text = Format(Psi2, "0.00")

    End Sub

    ''' <summary>
    ''' Shows the second shear factor row only when two shear values are in use. When it is hidden,
    ''' S and P move up one slot to close the gap; when it is shown, they return to their saved
    ''' positions.
    ''' </summary>
    Private Sub MAJ_GammaV2Avail(ByVal lAvailable As Boolean)

        If lAvailable Then
            img_GammaV2.Visible = True
            txt_GammaV2.Visible = True
            img_GammaP.Location = Rem_imgGammaP
            txt_GammaP.Location = Rem_txtGammaP
            img_GammaS.Location = Rem_imgGammaS
            txt_GammaS.Location = Rem_txtGammaS
        Else
            img_GammaV2.Visible = False
            txt_GammaV2.Visible = False
            ' With the slots top to bottom at y = 3 (C), 24 (V), 45 (V2), 66 (S) and 87 (P),
            ' turning the flag off moves S to 45 and P to 66.
            img_GammaP.Location = Rem_imgGammaS
            txt_GammaP.Location = Rem_txtGammaS
            img_GammaS.Location = Rem_imgGammaV2
            txt_GammaS.Location = Rem_txtGammaV2
        End If
        ' The equation reference labels are shown only when two shear values are used. The tab
        ' stop of the second box follows its visibility.
        etq_618.Visible = lAvailable
        etq_619.Visible = lAvailable
        txt_GammaV2.TabStop = lAvailable


    End Sub

    ''' <summary>
    ''' Shared TextChanged handler for all fourteen gamma boxes. A valid entry is written to the
    ''' matching LocalGamma field and its error icon is cleared. An invalid entry only turns the
    ''' text red, so LocalGamma keeps its last valid value.
    ''' </summary>
    Private Sub GestionGammaChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_GammaM0.TextChanged, _
                                                                    txt_GammaM1.TextChanged, _
                                                                    txt_GammaM2.TextChanged, _
                                                                    txt_GammaMFeu.TextChanged, _
                                                                    txt_GammaP.TextChanged, _
                                                                    txt_GammaC.TextChanged, _
                                                                    txt_GammaV.TextChanged, _
                                                                    txt_GammaV2.TextChanged, _
                                                                    txt_GammaCFeu.TextChanged, _
                                                                    txt_GammaVFeu.TextChanged, _
                                                                    txt_GammaS.TextChanged, _
                                                                    txt_GammaGInf.TextChanged, _
                                                                    txt_GammaGSup.TextChanged, _
                                                                    txt_GammaQ.TextChanged
        'Contrôle de saisie d'une valeur de facteur de resistance
        Dim Val As Double

        ' Skips the events raised while Load fills the boxes.
        If lBuild Then Exit Sub

        ' A nonzero result means the text failed to parse or lies outside GAMMAMIN..GAMMAMAX. On
        ' success the parsed number comes back in Val.
        If ValideSaisieTextBox(sender, True, GAMMAMIN, True, GAMMAMAX, Val) <> 0 Then
            'Saisie KO-------------------------------------------------
            sender.ForeColor = ColorError.Couleur

            ' On failure the whole page is rechecked, which also refreshes every error provider,
            ' and entry 5 of FenetreErreur is set to 6. Typing "2.5" in a gamma box ends here and
            ' leaves its LocalGamma value unchanged.
            Frm_OptionsCAL.SaisieOKF6 = ValideSaisie()

            Frm_OptionsCAL.FenetreErreur.Item(5) = 6

        Else
            'Saisie OK-------------------------------------------------
            sender.ForeColor = ColorOK.Couleur
            ' Dispatches on the sender's Name through late binding, so each box must keep a
            ' distinct Name that matches one Case.
            Select Case sender.name
                Case txt_GammaGInf.Name
                    Frm_OptionsCAL.LocalGamma.GammaGInf = Val
                    Err_GammaGInf.SetError(txt_GammaGInf, "")
                Case txt_GammaGSup.Name
                    Frm_OptionsCAL.LocalGamma.GammaGSup = Val
                    Err_GammaGSup.SetError(txt_GammaGSup, "")
                Case txt_GammaQ.Name
                    Frm_OptionsCAL.LocalGamma.GammaQ = Val
                    Err_GammaQ.SetError(txt_GammaQ, "")
                Case txt_GammaM0.Name
                    Frm_OptionsCAL.LocalGamma.GammaM0 = Val
                    Err_GammaM0.SetError(txt_GammaM0, "")
                Case txt_GammaM1.Name
                    Frm_OptionsCAL.LocalGamma.GammaM1 = Val
                    Err_GammaM1.SetError(txt_GammaM1, "")
                Case txt_GammaM2.Name
                    Frm_OptionsCAL.LocalGamma.GammaM2 = Val
                    Err_GammaM2.SetError(txt_GammaM2, "")
                Case txt_GammaMFeu.Name
                    Frm_OptionsCAL.LocalGamma.GammaMFeu = Val
                    Err_GammaMFeu.SetError(txt_GammaMFeu, "")
                Case txt_GammaV.Name
                    Frm_OptionsCAL.LocalGamma.GammaV = Val
                    Err_GammaV.SetError(txt_GammaV, "")
                Case txt_GammaV2.Name
                    Frm_OptionsCAL.LocalGamma.GammaV2 = Val
                    Err_GammaV2.SetError(txt_GammaV2, "")
                Case txt_GammaVFeu.Name
                    Frm_OptionsCAL.LocalGamma.GammaVFeu = Val
                    Err_GammaVFeu.SetError(txt_GammaVFeu, "")
                Case txt_GammaC.Name
                    Frm_OptionsCAL.LocalGamma.GammaC = Val
                    Err_GammaC.SetError(txt_GammaC, "")
                Case txt_GammaCFeu.Name
                    Frm_OptionsCAL.LocalGamma.GammaCFeu = Val
                    Err_GammaCFeu.SetError(txt_GammaCFeu, "")
                Case txt_GammaS.Name
                    Frm_OptionsCAL.LocalGamma.GammaS = Val
                    Err_GammaS.SetError(txt_GammaS, "")
                Case txt_GammaP.Name
                    Frm_OptionsCAL.LocalGamma.GammaP = Val
                    Err_GammaP.SetError(txt_GammaP, "")
            End Select
            'Contrôle de saisie de la fenetre complete si tous les champs sont OK
            If ValideSaisie() Then
                ' Only when every field on the page passes does the page flag become True and
                ' entry 5 return to 0. If another field is still invalid, both keep their previous
                ' values.
                Frm_OptionsCAL.SaisieOKF6 = True
                Frm_OptionsCAL.FenetreErreur.Item(5) = 0
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same pattern as GestionGammaChanged for the three psi boxes, checked against PSIMIN..PSIMAX.
    ''' Valid values go to LocalPsi0, LocalPsi1 or LocalPsi2 on Frm_OptionsCAL.
    ''' </summary>
    Private Sub GestionPsiGhanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_Q1Psi0.TextChanged, _
                                                                    txt_Q1Psi1.TextChanged, _
                                                                     txt_Q1Psi2.TextChanged
        'Contrôle de saisie d'une valeur du coeff Psi
        Dim Val As Double

        ' Also ignores the default psi texts written during Load.
        If lBuild Then Exit Sub

        If ValideSaisieTextBox(sender, True, PSIMIN, True, PSIMAX, Val) <> 0 Then
            'Saisie KO-------------------------------------------------
            sender.ForeColor = ColorError.Couleur

            ' An invalid psi entry leaves the stored psi value unchanged. The page flags are
            ' updated the same way as for gamma.
            Frm_OptionsCAL.SaisieOKF6 = ValideSaisie()

            Frm_OptionsCAL.FenetreErreur.Item(5) = 6

        Else
            'Saisie OK-------------------------------------------------
            sender.ForeColor = ColorOK.Couleur
            Select Case sender.name
                Case txt_Q1Psi0.Name
                    Frm_OptionsCAL.LocalPsi0 = Val
                    Err_Q1Psi0.SetError(txt_Q1Psi0, "")
                Case txt_Q1Psi1.Name
                    Frm_OptionsCAL.LocalPsi1 = Val
                    Err_Q1Psi1.SetError(txt_Q1Psi1, "")
                Case txt_Q1Psi2.Name
                    Frm_OptionsCAL.LocalPsi2 = Val
                    Err_Q1Psi2.SetError(txt_Q1Psi2, "")
            End Select
            'Contrôle de saisie de la fenetre complete si tous les champs sont OK
            If ValideSaisie() Then
                Frm_OptionsCAL.SaisieOKF6 = True
                Frm_OptionsCAL.FenetreErreur.Item(5) = 0
            End If
        End If
    End Sub

    ''' <summary>
    ''' Draws psi followed by a subscript digit in each psi symbol box, at 0.75 scale. x sits 5% in
    ''' from the left, so a 45-pixel-wide box starts at 2.25. ySymbole centers the glyph in the
    ''' upper half: for a 20-pixel box and a measured height of 13, ySymbole = (10 - 13) / 2 = -1.5.
    ''' </summary>
    Private Sub SymbolePsi_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles img_Psi0.Paint, _
                                                                                                                img_Psi1.Paint, _
                                                                                                                img_Psi2.Paint
        Dim MyWi As Single = sender.Width
        Dim MyHi As Single = sender.Height
        Dim HauteurCar As Single
        Dim DemiHauteur As Single
        Dim ySymbole As Single
        Dim x As Single
        Dim iPointLect As Integer

        x = MyWi * 0.05

        HauteurCar = e.Graphics.MeasureString("X", Me.FontNormal).Height
        DemiHauteur = HauteurCar / 2
        ySymbole = ((MyHi / 2) - HauteurCar) / 2

        ' The digit is the last character of the control name, so img_Psi1 draws subscript 1. Any
        ' control wired here must have a name ending in a digit, or CInt throws.
        iPointLect = CInt(sender.name.substring(sender.name.length - 1))

        'Rem : il n'y a null part d'indice sur le "y", il s'agit d'un indice 0, 1 ou 2 à afficher en indice=0,75
        DrawSymbol(e.Graphics, Brushes.Black, "y", CStr(iPointLect), x, ySymbole, DemiHauteur, True, Enu_Alignement.Gauche, Me.FontNormal, Me.FontSymbol, Me.FontIndice, 0.75)

    End Sub
    ''' <summary>
    ''' Draws gamma with a subscript chosen by control in every gamma symbol box, using the same
    ''' offsets as the psi boxes but at full scale. The shear subscripts read lDiffGammaV at paint
    ''' time, which is why the checkbox handler invalidates img_GammaV.
    ''' </summary>
    Private Sub GammaM_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles img_GammaM0.Paint, _
                                                                                                                img_GammaM1.Paint, _
                                                                                                                img_GammaM2.Paint, _
                                                                                                                img_GammaMFeu.Paint, _
                                                                                                                img_GammaV.Paint, _
                                                                                                                img_GammaV2.Paint, _
                                                                                                                img_GammaVFeu.Paint, _
                                                                                                                img_GammaC.Paint, _
                                                                                                                 img_GammaCFeu.Paint, _
                                                                                                                 img_GammaS.Paint, _
                                                                                                                 img_GammaP.Paint, _
                                                                                                                 img_GammaGInf.Paint, _
                                                                                                                 img_GammaGSup.Paint, _
                                                                                                                 img_GammaQ.Paint
        Dim MyWi As Single = sender.Width
        Dim MyHi As Single = sender.Height
        Dim HauteurCar As Single
        Dim DemiHauteur As Single
        Dim ySymbole As Single
        Dim x As Single

        Dim Taille As SizeF
        Dim Mode As String
        x = MyWi * 0.05

        Taille = e.Graphics.MeasureString("X", Me.FontNormal)
        HauteurCar = Taille.Height
        DemiHauteur = HauteurCar / 2
        ySymbole = ((MyHi / 2) - HauteurCar) / 2

        ' Starts as Nothing. Every control wired to this handler has a matching Case below.
        Mode = Nothing
        Select Case sender.name
            Case img_GammaM0.Name
                Mode = "M0"
            Case img_GammaM1.Name
                Mode = "M1"
            Case img_GammaM2.Name
                Mode = "M2"
            Case img_GammaMFeu.Name
                Mode = "M,fi"
            Case img_GammaV.Name
                ' With two shear values the first symbol reads V,1 and the second V,2.
                If Frm_OptionsCAL.LocalGamma.lDiffGammaV Then
                    Mode = "V,1"
                Else
                    Mode = "V"
                End If
            Case img_GammaV2.Name
                If Frm_OptionsCAL.LocalGamma.lDiffGammaV Then
                    Mode = "V,2"
                Else
                    Mode = "V,XX"
                End If
            Case img_GammaVFeu.Name
                Mode = "V,fi"
            Case img_GammaC.Name
                Mode = "C"
            Case img_GammaCFeu.Name
                Mode = "C,fi"
            Case img_GammaGInf.Name
                Mode = "G,inf"
            Case img_GammaGSup.Name
                Mode = "G,sup"
            Case img_GammaQ.Name
                Mode = "Q"
            Case img_GammaS.Name
                Mode = "S"
            Case img_GammaP.Name
                Mode = "P"

        End Select
        DrawSymbol(e.Graphics, Brushes.Black, "g", Mode, x, ySymbole, DemiHauteur, True, Enu_Alignement.Gauche, Me.FontNormal, Me.FontSymbol, Me.FontIndice, 1)
    End Sub
#Region "sep"


    ''' <summary>
    ''' Draws a gray vertical line down the middle of each separator box. For the 12 by 168 boxes
    ''' the line runs at x = 6 from top to bottom.
    ''' </summary>
    Private Sub PaintSeparateurs(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles img_Sep_1.Paint, img_Sep_2.Paint

        DrawSep(e.Graphics, sender.clientrectangle.width, sender.clientrectangle.height)

    End Sub


    Private Sub DrawSep(ByVal MyGr As Graphics, _
                         ByVal sWi As Single, _
                         ByVal sHi As Single)

        MyGr.DrawLine(Me.MyPen, sWi / 2, 0, sWi / 2, sHi)

    End Sub
#End Region


#Region "Validation"

    ''' <summary>
    ''' Rechecks every field on the page and returns True only if all pass. Each check goes through
    ''' GestionErreurTextBox with the field's range, a caption and messages from BlocMessage. It is
    ''' called from both change handlers to drive SaisieOKF6 and FenetreErreur.
    ''' </summary>
    Private Function ValideSaisie() As Boolean

        Dim lSaisieOK As Boolean
        ' Plain And does not skip later checks, so every field's error provider is still refreshed
        ' even after one field has failed.
        Dim res As Boolean = True    'Effectue un AND sur tous les test

        Dim fValeur As Single
        '-----------------------------------------------
        'Gamma G Sup
        '-----------------------------------------------
        GestionErreurTextBox(txt_GammaGSup, Err_GammaGSup, _
                             GAMMAMIN, True, _
                             GAMMAMAX, True, GAMMAMIN, lSaisieOK, _
                             "GammaGSup", _
                             BlocMessage.Item("ERRVALEUR"), _
                             BlocMessage.Item("ERRVALNUM"), _
                             BlocMessage.Item("ERRVALHLIM"), _
                             "", _
                             fValeur)
        ' The parsed value returned in fValeur is not used here. Only the pass or fail result in
        ' lSaisieOK is combined into res.
        res = res And lSaisieOK
        '-----------------------------------------------
        'Gamma G INF
        '-----------------------------------------------
        GestionErreurTextBox(txt_GammaGInf, Err_GammaGInf, _
                             GAMMAMIN, True, _
                             GAMMAMAX, True, GAMMAMIN, lSaisieOK, _
                             "GammaGInf", _
                             BlocMessage.Item("ERRVALEUR"), _
                             BlocMessage.Item("ERRVALNUM"), _
                             BlocMessage.Item("ERRVALHLIM"), _
                             "", _
                             fValeur)
        res = res And lSaisieOK
        '-----------------------------------------------
        'Gamma Q
        '-----------------------------------------------
        GestionErreurTextBox(txt_GammaQ, Err_GammaQ, _
                             GAMMAMIN, True, _
                             GAMMAMAX, True, GAMMAMIN, lSaisieOK, _
                             "GammaQ", _
                             BlocMessage.Item("ERRVALEUR"), _
                             BlocMessage.Item("ERRVALNUM"), _
                             BlocMessage.Item("ERRVALHLIM"), _
                             "", _
                             fValeur)
        res = res And lSaisieOK
        '-----------------------------------------------
        'Gamma M0
        '-----------------------------------------------
        GestionErreurTextBox(txt_GammaM0, Err_GammaM0, _
                             GAMMAMIN, True, _
                             GAMMAMAX, True, GAMMAMIN, lSaisieOK, _
                             "GammaM0", _
                             BlocMessage.Item("ERRVALEUR"), _
                             BlocMessage.Item("ERRVALNUM"), _
                             BlocMessage.Item("ERRVALHLIM"), _
                             "", _
                             fValeur)
        res = res And lSaisieOK
        '-----------------------------------------------
        'Gamma M1
        '-----------------------------------------------
        GestionErreurTextBox(txt_GammaM1, Err_GammaM1, _
                             GAMMAMIN, True, _
                             GAMMAMAX, True, GAMMAMIN, lSaisieOK, _
                             "GammaM1", _
                             BlocMessage.Item("ERRVALEUR"), _
                             BlocMessage.Item("ERRVALNUM"), _
                             BlocMessage.Item("ERRVALHLIM"), _
                             "", _
                             fValeur)
        res = res And lSaisieOK
        '-----------------------------------------------
        'Gamma M2
        '-----------------------------------------------
        GestionErreurTextBox(txt_GammaM2, Err_GammaM2, _
                             GAMMAMIN, True, _
                             GAMMAMAX, True, GAMMAMIN, lSaisieOK, _
                             "GammaM2", _
                             BlocMessage.Item("ERRVALEUR"), _
                             BlocMessage.Item("ERRVALNUM"), _
                             BlocMessage.Item("ERRVALHLIM"), _
                             "", _
                             fValeur)
        res = res And lSaisieOK
        '-----------------------------------------------
        'Gamma Mfeu
        '-----------------------------------------------
        GestionErreurTextBox(txt_GammaMFeu, Err_GammaMFeu, _
                             GAMMAMIN, True, _
                             GAMMAMAX, True, GAMMAMIN, lSaisieOK, _
                             "GammaM,fire", _
                             BlocMessage.Item("ERRVALEUR"), _
                             BlocMessage.Item("ERRVALNUM"), _
                             BlocMessage.Item("ERRVALHLIM"), _
                             "", _
                             fValeur)
        res = res And lSaisieOK
        '-----------------------------------------------
        'Gamma C
        '-----------------------------------------------
        GestionErreurTextBox(txt_GammaC, Err_GammaC, _
                             GAMMAMIN, True, _
                             GAMMAMAX, True, GAMMAMIN, lSaisieOK, _
                             "GammaC", _
                             BlocMessage.Item("ERRVALEUR"), _
                             BlocMessage.Item("ERRVALNUM"), _
                             BlocMessage.Item("ERRVALHLIM"), _
                             "", _
                             fValeur)
        res = res And lSaisieOK
        '-----------------------------------------------
        'Gamma S
        '-----------------------------------------------
        GestionErreurTextBox(txt_GammaS, Err_GammaS, _
                             GAMMAMIN, True, _
                             GAMMAMAX, True, GAMMAMIN, lSaisieOK, _
                             "GammaS", _
                             BlocMessage.Item("ERRVALEUR"), _
                             BlocMessage.Item("ERRVALNUM"), _
                             BlocMessage.Item("ERRVALHLIM"), _
                             "", _
                             fValeur)
        res = res And lSaisieOK
        '-----------------------------------------------
        'Gamma P
        '-----------------------------------------------
        GestionErreurTextBox(txt_GammaP, Err_GammaP, _
                             GAMMAMIN, True, _
                             GAMMAMAX, True, GAMMAMIN, lSaisieOK, _
                             "GammaP", _
                             BlocMessage.Item("ERRVALEUR"), _
                             BlocMessage.Item("ERRVALNUM"), _
                             BlocMessage.Item("ERRVALHLIM"), _
                             "", _
                             fValeur)
        res = res And lSaisieOK
        '-----------------------------------------------
        'Gamma V
        '-----------------------------------------------
        GestionErreurTextBox(txt_GammaV, Err_GammaV, _
                             GAMMAMIN, True, _
                             GAMMAMAX, True, GAMMAMIN, lSaisieOK, _
                             "GammaV", _
                             BlocMessage.Item("ERRVALEUR"), _
                             BlocMessage.Item("ERRVALNUM"), _
                             BlocMessage.Item("ERRVALHLIM"), _
                             "", _
                             fValeur)
        res = res And lSaisieOK
        '-----------------------------------------------
        'Gamma V2 (seulement en double gammaV)
        '-----------------------------------------------
        If chk_DoubleGammaV.Checked Then
            ' The second shear factor is checked only when the two-value box is ticked. While
            ' hidden, its contents cannot block the page.
            GestionErreurTextBox(txt_GammaV2, Err_GammaV2, _
                                 GAMMAMIN, True, _
                                 GAMMAMAX, True, GAMMAMIN, lSaisieOK, _
                                 "GammaVRd2", _
                                 BlocMessage.Item("ERRVALEUR"), _
                                 BlocMessage.Item("ERRVALNUM"), _
                                 BlocMessage.Item("ERRVALHLIM"), _
                                 "", _
                                 fValeur)
            res = res And lSaisieOK
        End If
        '-----------------------------------------------
        'Gamma CFeu
        '-----------------------------------------------
        GestionErreurTextBox(txt_GammaCFeu, Err_GammaCFeu, _
                             GAMMAMIN, True, _
                             GAMMAMAX, True, GAMMAMIN, lSaisieOK, _
                             "GammaC,fire", _
                             BlocMessage.Item("ERRVALEUR"), _
                             BlocMessage.Item("ERRVALNUM"), _
                             BlocMessage.Item("ERRVALHLIM"), _
                             "", _
                             fValeur)
        res = res And lSaisieOK
        '-----------------------------------------------
        'Gamma VFeu
        '-----------------------------------------------
        GestionErreurTextBox(txt_GammaVFeu, Err_GammaVFeu, _
                             GAMMAMIN, True, _
                             GAMMAMAX, True, GAMMAMIN, lSaisieOK, _
                             "GammaV,fire", _
                             BlocMessage.Item("ERRVALEUR"), _
                             BlocMessage.Item("ERRVALNUM"), _
                             BlocMessage.Item("ERRVALHLIM"), _
                             "", _
                             fValeur)
        res = res And lSaisieOK
        '-----------------------------------------------
        'Accompangnement factors
        'Psi0 value
        '-----------------------------------------------
        GestionErreurTextBox(txt_Q1Psi0, Err_Q1Psi0, _
                             PSIMIN, True, _
                             PSIMAX, True, GAMMAMIN, lSaisieOK, _
                             "Psi0," & tabPoutres(iPoutreEnCours).Chargements(1).Symbole, _
                             BlocMessage.Item("ERRVALEUR"), _
                             BlocMessage.Item("ERRVALNUM"), _
                             BlocMessage.Item("ERRVALHLIM"), _
                             "", _
                             fValeur)
        ' The psi checks use the PSIMIN..PSIMAX range, and each caption appends the symbol of load
        ' 1 of beam iPoutreEnCours in tabPoutres. Running this validation therefore requires that
        ' beam and its first load to exist.
        res = res And lSaisieOK
        '-----------------------------------------------
        'Accompangnement factors
        'Psi1 value
        '-----------------------------------------------
        GestionErreurTextBox(txt_Q1Psi1, Err_Q1Psi1, _
                             PSIMIN, True, _
                             PSIMAX, True, GAMMAMIN, lSaisieOK, _
                             "Psi1," & tabPoutres(iPoutreEnCours).Chargements(1).Symbole, _
                             BlocMessage.Item("ERRVALEUR"), _
                             BlocMessage.Item("ERRVALNUM"), _
                             BlocMessage.Item("ERRVALHLIM"), _
                             "", _
                             fValeur)
        res = res And lSaisieOK
        '-----------------------------------------------
        'Accompangnement factors
        'Psi2 value
        '-----------------------------------------------
        GestionErreurTextBox(txt_Q1Psi2, Err_Q1Psi2, _
                             PSIMIN, True, _
                             PSIMAX, True, GAMMAMIN, lSaisieOK, _
                             "Psi2," & tabPoutres(iPoutreEnCours).Chargements(1).Symbole, _
                             BlocMessage.Item("ERRVALEUR"), _
                             BlocMessage.Item("ERRVALNUM"), _
                             BlocMessage.Item("ERRVALHLIM"), _
                             "", _
                             fValeur)
        res = res And lSaisieOK


        ' True only when every check above has passed.
        Return res

    End Function


#End Region

    ''' <summary>
    ''' Hovering the warning icon beside the two-value checkbox shows the gold panel with the
    ''' explanatory text and the two equation images.
    ''' </summary>
    Private Sub GestionAfficheWarning(ByVal sender As Object, ByVal e As System.EventArgs) Handles img_Warning.MouseEnter
        pan_Warning.Visible = True
    End Sub
    ''' <summary>
    ''' The panel hides again when the pointer leaves the icon. It starts hidden, as set in the
    ''' designer.
    ''' </summary>
    Private Sub GestionCacheWarning(ByVal sender As Object, ByVal e As System.EventArgs) Handles img_Warning.MouseLeave
        pan_Warning.Visible = False
    End Sub

End Class
