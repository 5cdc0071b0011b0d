Imports System.Windows.Forms.Control
Imports System.ComponentModel.Component
Imports System.ComponentModel
Imports System.Windows.Forms

Partial Public Class Frm_GammaFactors
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sets the dialog up in one of three modes read from iComWnd: editing the program-wide default
    ''' factors (lDefaut), a wizard step (any other non-Nulle value), or plain editing of the
    ''' current beam. The layout, visibility, tab order and data source of every later step depend
    ''' on the two flags computed here.
    ''' </summary>
    Private Sub InitialisationFenetre()
        Me.Icon = Frm_LorlaZo.Icon

        ''-----------  Defaut windows?  ---------------------
        lDefaut = (iComWnd = Enu_Fenetre.CoefficientsPartielsParDefaut)

        '----- Wizard call?  -------
        lWizard = ((iComWnd <> Enu_Fenetre.Nulle) And Not (lDefaut))
        ' iComWnd is consumed and reset to Annuler here, so the caller sees Annuler unless a later
        ' step overwrites it.
        iComWnd = Enu_Fenetre.Annuler


        ' The Previous button only makes sense inside the wizard sequence.
        cmd_Precedent.Visible = (lWizard)
        HelpProvider.HelpNamespace = FileACB.Help

        '------ Reinit  ----------------
        cmd_ReInit.Visible = Not (lDefaut)
        '------ Set As Default -----------------
        chk_SetAsDefaut.Visible = (lDefaut)
        etq_Rinit.Visible = Not (lDefaut)
        Rem_txtGammaP = txt_GammaP.Location
        Rem_txtGammaS = txt_GammaS.Location
        Rem_txtGammaV2 = txt_GammaV2.Location
        Rem_imgGammaP = img_GammaP.Location
        Rem_imgGammaS = img_GammaS.Location
        Rem_imgGammaV2 = img_GammaV2.Location


        FontNormal = New System.Drawing.Font(chk_SetAsDefaut.Font.Name, 8)  'Define Font 8, used for tbx
        FontIndice = New System.Drawing.Font(chk_SetAsDefaut.Font.Name, 7)  'Define Font 7, Used for etiquette
        FontSymbol = New System.Drawing.Font("Symbol", 9)

        '--------- Init des gamma------------------------------------------
        If lDefaut Then
            ' In defaults mode the dialog edits the program-wide GammaFactors. Otherwise it edits
            ' the factors of the beam at iPoutreEnCours.
            MyGamma = GammaFactors
        Else
            MyGamma = tabPoutres(iPoutreEnCours).Gamma
        End If
        ' Filling the text boxes raises TextChanged on each one. GestionGammaChanged then
        ' validates every value and writes it back into MyGamma.
        AfficherGamma()

        '--- Prepare Error TextBox
        PrepareErreurTextBox(Err_GammaGInf, txt_GammaGInf, False)
        PrepareErreurTextBox(Err_GammaGSup, txt_GammaGSup, False)
        PrepareErreurTextBox(Err_GammaQ, txt_GammaQ, False)

        PrepareErreurTextBox(Err_GammaM0, txt_GammaM0, False)
        PrepareErreurTextBox(Err_GammaM1, txt_GammaM1, False)
        PrepareErreurTextBox(Err_GammaM2, txt_GammaM2, False)
        PrepareErreurTextBox(Err_GammaMFeu, txt_GammaMFeu, False)
        PrepareErreurTextBox(Err_GammaC, txt_GammaC, False)
        PrepareErreurTextBox(Err_GammaV, txt_GammaV, False)
        PrepareErreurTextBox(Err_GammaCFeu, txt_GammaCFeu, False)
        PrepareErreurTextBox(Err_GammaVFeu, txt_GammaVFeu, False)
        ' The GammaV2 error provider is prepared only in expert mode.
        If InfoACB.lExpert Then PrepareErreurTextBox(Err_GammaV2, txt_GammaV2, False)
        PrepareErreurTextBox(Err_GammaS, txt_GammaS, False)
        PrepareErreurTextBox(Err_GammaP, txt_GammaP, False)

        ' Six providers for the psi boxes. Indices 0 to 2 belong to the Q1 row (psi0, psi1, psi2)
        ' and 3 to 5 to the Q2 row. GestionPsiGhanged relies on exactly this mapping.
        For iPsi As Integer = 0 To 5
            tabErrPsi(iPsi) = New ErrorProvider  'Permet de montrer l'erreur, en cas de pb avec la valeur des psi
        Next
        PrepareErreurTextBox(tabErrPsi(0), txt_Q1Psi0, False)
        PrepareErreurTextBox(tabErrPsi(1), txt_Q1Psi1, False)
        PrepareErreurTextBox(tabErrPsi(2), txt_Q1Psi2, False)

        PrepareErreurTextBox(tabErrPsi(3), txt_Q2Psi0, False)
        PrepareErreurTextBox(tabErrPsi(4), txt_Q2Psi1, False)
        PrepareErreurTextBox(tabErrPsi(5), txt_Q2Psi2, False)


        '-------- Empeche la modification du texte dans les textBox grisé ------------------------------
        txt_Q1.ReadOnly = True
        txt_Q2.ReadOnly = True
        txt_Q1.BackColor = ColorFixe.Couleur
        txt_Q2.BackColor = ColorFixe.Couleur
        txt_Q1.TabStop = False
        txt_Q2.TabStop = False
        '----------- Affiche le nom des charges ----------------------------------------------------------
        txt_Q1.Text = tabPoutres(iPoutreEnCours).Chargements(1).Symbole
        txt_Q2.Text = tabPoutres(iPoutreEnCours).Chargements(2).Symbole
        etq_Q1.Text = tabPoutres(iPoutreEnCours).Chargements(1).Symbole & " : " & tabPoutres(iPoutreEnCours).Chargements(1).Titre
        etq_Q2.Text = tabPoutres(iPoutreEnCours).Chargements(2).Symbole & " : " & tabPoutres(iPoutreEnCours).Chargements(2).Titre


        '---------- Affiche les boutons adaptés------------------
        Me.txt_Q1.Visible = Not (lDefaut)
        Me.txt_Q2.Visible = Not (lDefaut)
        Me.txt_Q2Psi0.Visible = Not (lDefaut)
        Me.txt_Q2Psi1.Visible = Not (lDefaut)
        Me.txt_Q2Psi2.Visible = Not (lDefaut)
        Me.etq_Q1.Visible = Not (lDefaut)
        Me.etq_Q2.Visible = Not (lDefaut)
        Me.etq_PsiDefaut.Visible = (lDefaut)
        txt_Q2Psi0.TabStop = Not (lDefaut)
        txt_Q2Psi1.TabStop = Not (lDefaut)
        txt_Q2Psi2.TabStop = Not (lDefaut)

        ' The category panel, its combo box and its Apply button are only offered when editing
        ' defaults.
        pan_Apply.Visible = (lDefaut)

        cmb_Category.TabStop = (lDefaut)
        btn_Apply.TabStop = (lDefaut)
        '---------- Position des boutons, cadres, ...---------------------------------------------------

        If lDefaut Then
            ' The defaults psi values are shown in the Q1 row, which is the only psi row visible
            ' in this mode.
            txt_Q1Psi0.Text = Format(Psi0Defaut, "0.00")
            txt_Q1Psi1.Text = Format(Psi1Defaut, "0.00")
            txt_Q1Psi2.Text = Format(Psi2Defaut, "0.00")

            ' Because the load-name boxes are hidden, the psi images and boxes move up by one box
            ' height and the table shrinks by the same amount. For example, a 20-pixel-high txt_Q1
            ' moves each of them up 20 pixels and cuts 20 from pan_Table.
            Dim hPas As Single = txt_Q1.Height
            Me.img_Psi0.Top -= hPas : Me.img_Psi1.Top -= hPas : Me.img_Psi2.Top -= hPas
            Me.txt_Q1Psi0.Top -= hPas : Me.txt_Q1Psi1.Top -= hPas : Me.txt_Q1Psi2.Top -= hPas
            Me.pan_Table.Height -= hPas
            Me.pan_Table.Top = Me.etq_Q2.Top

            ' Places the Apply panel at the bottom of the group's client area, leaving a margin
            ' equal to its Left offset. For example, a client height of 150, a panel height of 40
            ' and Left of 6 give Top = 104.
            Me.pan_Apply.Top = Me.grp_Accompagnement.ClientRectangle.Height - Me.pan_Apply.Height - pan_Apply.Left
            Me.pan_Apply.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle

        Else
            ' In beam mode both rows show the beam's own psi values with two decimals.
            txt_Q1Psi0.Text = Format(tabPoutres(iPoutreEnCours).Chargements(1).Psi0, "0.00")
            txt_Q2Psi0.Text = Format(tabPoutres(iPoutreEnCours).Chargements(2).Psi0, "0.00")
            txt_Q1Psi1.Text = Format(tabPoutres(iPoutreEnCours).Chargements(1).Psi1, "0.00")
            txt_Q2Psi1.Text = Format(tabPoutres(iPoutreEnCours).Chargements(2).Psi1, "0.00")
            txt_Q1Psi2.Text = Format(tabPoutres(iPoutreEnCours).Chargements(1).Psi2, "0.00")
            txt_Q2Psi2.Text = Format(tabPoutres(iPoutreEnCours).Chargements(2).Psi2, "0.00")

        End If

        ''----------- Position des panels de Gamma , Gamma Slab, Gamma2_v

        pan_GammaFire.Top = pan_GammaSteel.Top
        pan_DoubleGammaV.Top = pan_GammaSteel.Top
        pan_GammaSlab.Top = pan_DoubleGammaV.Top + pan_DoubleGammaV.Height + 4
        pan_GammaFire.Left = pan_GammaSteel.Left
        pan_GammaSlab.Left = pan_GammaSteel.Left
        pan_DoubleGammaV.Left = pan_GammaSteel.Left

        '------------Affiche le tab qui etait selectionné --------------------------------------
        TabGamma.SelectedIndex = LastIndexWindow.Gamma
        Call MAJGammaWindows(LastIndexWindow.Gamma)

        ' Tab order is built last, once lDefaut and the double-GammaV check state are known.
        GestionTabStop()

    End Sub

    ''' <summary>
    ''' Sets keyboard order inside each group. TabIndex is relative to the parent container, so
    ''' groups get their own indices 0 to 6 and the counter only needs to grow within a group. The
    ''' counter is reset for Accompagnement but carried on into Resistances, which keeps the order
    ''' intact.
    ''' </summary>
    Private Sub GestionTabStop()
        Dim indexTab As Integer = 0
        grp_charges.TabIndex = 0
        txt_GammaGSup.TabIndex = indexTab : indexTab += 1
        txt_GammaGInf.TabIndex = indexTab : indexTab += 1
        txt_GammaQ.TabIndex = indexTab

        grp_Accompagnement.TabIndex = 1
        indexTab = 0
        txt_Q1Psi0.TabIndex = indexTab : indexTab += 1
        txt_Q1Psi1.TabIndex = indexTab : indexTab += 1
        txt_Q1Psi2.TabIndex = indexTab

        ' Defaults mode tabs from the Q1 psi boxes to the category combo and Apply. Beam mode tabs
        ' on to the Q2 psi boxes.
        If lDefaut Then
            indexTab += 1 : cmb_Category.TabIndex = indexTab
            indexTab += 1 : btn_Apply.TabIndex = indexTab
        Else
            indexTab += 1 : txt_Q2Psi0.TabIndex = indexTab
            indexTab += 1 : txt_Q2Psi1.TabIndex = indexTab
            indexTab += 1 : txt_Q2Psi2.TabIndex = indexTab
        End If

        grp_Resistances.TabIndex = 2
        ' In beam mode the counter is 5 after txt_Q2Psi2, so TabGamma gets 6 and txt_GammaM0 gets
        ' 7. In defaults mode btn_Apply ends at 4, so TabGamma gets 5.
        indexTab += 1 : TabGamma.TabIndex = indexTab                      'Tab 
        indexTab += 1 : txt_GammaM0.TabIndex = indexTab
        indexTab += 1 : txt_GammaM1.TabIndex = indexTab
        indexTab += 1 : txt_GammaM2.TabIndex = indexTab
        indexTab += 1 : txt_GammaC.TabIndex = indexTab
        indexTab += 1 : txt_GammaV.TabIndex = indexTab
        ' GammaV2 only gets a slot in the sequence when the second GammaV is enabled. This is why
        ' the checkbox handler rebuilds the order.
        If chk_DoubleGammaV.Checked Then
            indexTab += 1 : txt_GammaV2.TabIndex = indexTab
        End If
        indexTab += 1 : txt_GammaS.TabIndex = indexTab
        indexTab += 1 : txt_GammaP.TabIndex = indexTab

        indexTab += 1 : txt_GammaMFeu.TabIndex = indexTab
        indexTab += 1 : txt_GammaCFeu.TabIndex = indexTab
        indexTab += 1 : txt_GammaVFeu.TabIndex = indexTab

        ' The dialog buttons and the tools group follow the three data groups.
        cmd_Precedent.TabIndex = 3
        cmd_Annuler.TabIndex = 4
        cmd_Valider.TabIndex = 5
        grp_Outils.TabIndex = 6

    End Sub

    ''' <summary>
    ''' Writes every factor of MyGamma into its box with the fReel format. Each assignment triggers
    ''' GestionGammaChanged, so the displayed text is parsed back into MyGamma.
    ''' </summary>
    Private Sub AfficherGamma()
        '------- Charges ---------------------------------------------------------
        txt_GammaGSup.Text = Format(MyGamma.GammaGSup, fReel)
        txt_GammaGInf.Text = Format(MyGamma.GammaGInf, fReel)
        txt_GammaQ.Text = Format(MyGamma.GammaQ, fReel)

        '------ Resistance ET --------------------------------------------------------
        txt_GammaM0.Text = Format(MyGamma.GammaM0, fReel)
        txt_GammaM1.Text = Format(MyGamma.GammaM1, fReel)
        txt_GammaM2.Text = Format(MyGamma.GammaM2, fReel)
        txt_GammaMFeu.Text = Format(MyGamma.GammaMFeu, fReel)
        txt_GammaC.Text = Format(MyGamma.GammaC, fReel)
        txt_GammaS.Text = Format(MyGamma.GammaS, fReel)
        txt_GammaP.Text = Format(MyGamma.GammaP, fReel)
        txt_GammaV.Text = Format(MyGamma.GammaV, fReel)
        txt_GammaCFeu.Text = Format(MyGamma.GammaCFeu, fReel)
        txt_GammaVFeu.Text = Format(MyGamma.GammaVFeu, fReel)
        txt_GammaV2.Text = Format(MyGamma.GammaV2, fReel)
        ' Setting Checked raises CheckedChanged only when the value differs, so the GammaV2 layout
        ' is also applied directly below to keep it in step when the state does not change.
        chk_DoubleGammaV.Checked = MyGamma.lDiffGammaV


        MAJ_GammaV2Avail(MyGamma.lDiffGammaV)
    End Sub

    ''' <summary>
    ''' Each item is strCategory, one space and a letter. btn_Apply_Click depends on this exact
    ''' format to extract the letter.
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
    Private Sub chk_DoubleGammaV_CheckedChanged(ByVal sender As Object, _
                                                ByVal e As System.EventArgs) Handles chk_DoubleGammaV.CheckedChanged
        ' Stores the flag in MyGamma, shows or hides GammaV2 and repaints img_GammaV. It then
        ' rebuilds the tab order because the GammaV2 slot depends on this check.
        Dim lAvailable As Boolean = chk_DoubleGammaV.Checked
        MyGamma.lDiffGammaV = lAvailable
        MAJ_GammaV2Avail((lAvailable))
        img_GammaV.Invalidate()
        GestionTabStop()
    End Sub


    ''' <summary>
    ''' When GammaV2 is hidden, GammaS moves into GammaV2's saved slot and GammaP into GammaS's
    ''' slot, closing the gap. When GammaV2 is shown, both return to their own saved slots. The
    ''' labels etq_618 and etq_619 follow the same visibility.
    ''' </summary>
    Private Sub MAJ_GammaV2Avail(ByVal lAvailable As Boolean)
        If lAvailable Then
            img_GammaV2.Visible = True
            etq_EgalP.Visible = True
            txt_GammaV2.Visible = True
            img_GammaP.Location = Rem_imgGammaP
            txt_GammaP.Location = Rem_txtGammaP
            img_GammaS.Location = Rem_imgGammaS
            txt_GammaS.Location = Rem_txtGammaS
        Else
            img_GammaV2.Visible = False
            etq_EgalP.Visible = False
            txt_GammaV2.Visible = False
            img_GammaP.Location = Rem_imgGammaS
            txt_GammaP.Location = Rem_txtGammaS
            img_GammaS.Location = Rem_imgGammaV2
            txt_GammaS.Location = Rem_txtGammaV2
        End If

        etq_618.Visible = lAvailable
        etq_619.Visible = lAvailable

    End Sub


    Private Sub cmd_ReInit_Click(ByVal sender As Object, _
                                 ByVal e As System.EventArgs) Handles cmd_ReInit.Click

        ' Restores every gamma from the program-wide defaults and both psi rows from the default
        ' psi values. Each text assignment runs the validation handlers again.
        MyGamma = GammaFactors
        Call AfficherGamma()
        txt_Q1Psi0.Text = Format(Psi0Defaut, "0.00")
        txt_Q1Psi1.Text = Format(Psi1Defaut, "0.00")
        txt_Q1Psi2.Text = Format(Psi2Defaut, "0.00")

        txt_Q2Psi0.Text = Format(Psi0Defaut, "0.00")
        txt_Q2Psi1.Text = Format(Psi1Defaut, "0.00")
        txt_Q2Psi2.Text = Format(Psi2Defaut, "0.00")
    End Sub
    ''----------------------------------------------------------------------------
    ''               Gestion des gamma
    ''-----------------------------------------------------------------------------

    Private Sub GestionGammaChanged(ByVal sender As System.Object, _
                                    ByVal e As System.EventArgs) Handles txt_GammaGInf.TextChanged, _
                                                                txt_GammaGSup.TextChanged, _
                                                                 txt_GammaQ.TextChanged, _
                                                                 txt_GammaM0.TextChanged, _
                                                                 txt_GammaM1.TextChanged, _
                                                                 txt_GammaM2.TextChanged, _
                                                                 txt_GammaMFeu.TextChanged, _
                                                                 txt_GammaC.TextChanged, _
                                                                 txt_GammaCFeu.TextChanged, _
                                                                 txt_GammaVFeu.TextChanged, _
                                                                 txt_GammaV.TextChanged, _
                                                                 txt_GammaV2.TextChanged, _
                                                                 txt_GammaS.TextChanged, _
                                                                 txt_GammaP.TextChanged

        ' Handles every gamma text box. A valid entry updates the matching MyGamma field and
        ' clears its error; an invalid one only turns the text to the error colour.
        Dim GammaCourant As Double

        ' A non-zero result marks the entry invalid. GammaCourant is copied into MyGamma only when
        ' iErr is zero, so MyGamma keeps the last valid value while the user types.
        Dim iErr As Integer = ValideSaisieTextBox(sender, True, 1, True, 2, GammaCourant)

        If iErr <> 0 Then
            sender.ForeColor = ColorError.Couleur
        Else
            sender.ForeColor = ColorOK.Couleur

            ' The field to update is chosen by comparing the sender's control name with each text
            ' box name.
            Select Case sender.name
                Case txt_GammaGInf.Name
                    MyGamma.GammaGInf = GammaCourant
                    Err_GammaGInf.SetError(txt_GammaGInf, "")

                Case txt_GammaGSup.Name
                    MyGamma.GammaGSup = GammaCourant
                    Err_GammaGSup.SetError(txt_GammaGSup, "")

                Case txt_GammaQ.Name
                    MyGamma.GammaQ = GammaCourant
                    Err_GammaQ.SetError(txt_GammaQ, "")

                Case txt_GammaM0.Name
                    MyGamma.GammaM0 = GammaCourant
                    Err_GammaM0.SetError(txt_GammaM0, "")

                Case txt_GammaM1.Name
                    MyGamma.GammaM1 = GammaCourant
                    Err_GammaM1.SetError(txt_GammaM1, "")

                Case txt_GammaM2.Name
                    MyGamma.GammaM2 = GammaCourant
                    Err_GammaM2.SetError(txt_GammaM2, "")

                Case txt_GammaMFeu.Name
                    MyGamma.GammaMFeu = GammaCourant
                    Err_GammaMFeu.SetError(txt_GammaMFeu, "")

                Case txt_GammaV.Name
                    MyGamma.GammaV = GammaCourant
                    Err_GammaV.SetError(txt_GammaV, "")

                Case txt_GammaV2.Name
                    MyGamma.GammaV2 = GammaCourant
                    Err_GammaV2.SetError(txt_GammaV2, "")

                Case txt_GammaVFeu.Name
                    MyGamma.GammaVFeu = GammaCourant
                    Err_GammaVFeu.SetError(txt_GammaVFeu, "")

                Case txt_GammaC.Name
                    MyGamma.GammaC = GammaCourant
                    Err_GammaC.SetError(txt_GammaC, "")

                Case txt_GammaCFeu.Name
                    MyGamma.GammaCFeu = GammaCourant
                    Err_GammaCFeu.SetError(txt_GammaCFeu, "")

                Case txt_GammaS.Name
                    MyGamma.GammaS = GammaCourant
                    Err_GammaS.SetError(txt_GammaS, "")

                Case txt_GammaP.Name
                    MyGamma.GammaP = GammaCourant
                    Err_GammaP.SetError(txt_GammaP, "")


            End Select
        End If
    End Sub

    '***********************************************************************************
    Private Sub GestionPsiGhanged(ByVal sender As System.Object, _
                                  ByVal e As System.EventArgs) Handles txt_Q1Psi0.TextChanged, _
                                                                        txt_Q2Psi1.TextChanged, _
                                                                        txt_Q1Psi1.TextChanged, _
                                                                        txt_Q2Psi0.TextChanged, _
                                                                        txt_Q2Psi2.TextChanged, _
                                                                        txt_Q1Psi2.TextChanged

        ' Validates a psi entry with different limit arguments from the gamma boxes. Only the
        ' colour and error state change; the parsed psiValide is not stored here, and the text box
        ' keeps the value.
        Dim psiValide As Double
        Dim iErr As Integer = ValideSaisieTextBox(sender, True, 0, True, 1, psiValide)
        If iErr <> 0 Then
            sender.ForeColor = ColorError.Couleur
            Exit Sub
        End If
        sender.ForeColor = ColorOK.Couleur

        ' On valid input, clears the error on the provider at the index assigned in
        ' InitialisationFenetre.
        Select Case sender.name

            Case txt_Q1Psi0.Name
                tabErrPsi(0).SetError(txt_Q1Psi0, "")
                Exit Sub

            Case txt_Q1Psi1.Name
                tabErrPsi(1).SetError(txt_Q1Psi1, "")
                Exit Sub

            Case txt_Q1Psi2.Name
                tabErrPsi(2).SetError(txt_Q1Psi2, "")
                Exit Sub

            Case txt_Q2Psi0.Name
                tabErrPsi(3).SetError(txt_Q2Psi0, "")
                Exit Sub

            Case txt_Q2Psi1.Name
                tabErrPsi(4).SetError(txt_Q2Psi1, "")
                Exit Sub

            Case txt_Q2Psi2.Name
                tabErrPsi(5).SetError(txt_Q2Psi2, "")

        End Select

    End Sub

    Private Sub btn_Apply_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Apply.Click
        Dim strCategoryIndic As String, Psi0 As Double, Psi1 As Double, Psi2 As Double

        ' Takes the single letter after the prefix and its space. For a prefix of length 8,
        ' Substring(9, 1) returns the category letter.
        strCategoryIndic = cmb_Category.Text.Substring(strCategory.Length + 1, 1)

        ' A, B and G give 0.7/0.5/0.3; C, D and F give 0.7/0.7/0.6; E gives 1/0.9/0.8. Any other
        ' letter leaves all three at the Double default of 0, so 0.00 is written.
        Select Case strCategoryIndic
            Case "A", "B"
                Psi0 = 0.7
                Psi1 = 0.5
                Psi2 = 0.3

            Case "C", "D", "F"
                Psi0 = 0.7
                Psi1 = 0.7
                Psi2 = 0.6

            Case "E"
                Psi0 = 1
                Psi1 = 0.9
                Psi2 = 0.8

            Case "G"
                Psi0 = 0.7
                Psi1 = 0.5
                Psi2 = 0.3
            Case Else

        End Select


        ' Only the Q1 row is filled, since it is the only psi row shown in defaults mode. Each
        ' assignment passes through GestionPsiGhanged.
        txt_Q1Psi0.Text = Format(Psi0, "0.00")
        txt_Q1Psi1.Text = Format(Psi1, "0.00")
        txt_Q1Psi2.Text = Format(Psi2, "0.00")


    End Sub


    Private Sub TabGamma_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabGamma.SelectedIndexChanged
        ' Shows the panels of the new tab and remembers the index so that InitialisationFenetre
        ' reopens the same tab.
        Call MAJGammaWindows(TabGamma.SelectedIndex)
        LastIndexWindow.Gamma = TabGamma.SelectedIndex
    End Sub

    Private Sub MAJGammaWindows(ByVal IndexTab As Integer)
        ' Tab 0 shows steel; tab 1 shows the double-GammaV and slab panels; tab 2 shows fire. Any
        ' other index hides all four panels.
        pan_GammaSteel.Visible = (IndexTab = 0)
        pan_DoubleGammaV.Visible = (IndexTab = 1)
        pan_GammaSlab.Visible = (IndexTab = 1)
        pan_GammaFire.Visible = (IndexTab = 2)
    End Sub

End Class
