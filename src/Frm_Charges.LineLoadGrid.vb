Partial Public Class Frm_Charges
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds nQmax rows of controls below the header boxes and wires their events. It must run
    ''' before RemplirGrilleQLineique. Each row sits its row number plus one header heights below
    ''' the header; a header with Top 20 and Height 20 puts row 0 at 40 and row 2 at 80.
    ''' </summary>
    Private Sub PrepareGrilleFLineiques()
        txt_qIndice.Text = "i"
        txt_qX1.Text = "x1 (" & tabUnitLongueur(indUnitLongueur) & ")"
        txt_qX2.Text = "x2 (" & tabUnitLongueur(indUnitLongueur) & ")"
        txt_qQ1.Text = "q1 (" & UnitLineic & ")"
        txt_qQ2.Text = "q2 (" & UnitLineic & ")"

        txt_qIndice.BackColor = ColorFixe.Couleur
        txt_qOrientation.BackColor = ColorFixe.Couleur
        txt_qQ1.BackColor = ColorFixe.Couleur
        txt_qQ2.BackColor = ColorFixe.Couleur
        txt_qX1.BackColor = ColorFixe.Couleur
        txt_qX2.BackColor = ColorFixe.Couleur

        ' ReDim to nQmax - 1 gives nQmax elements. With nQmax = 0 the arrays are empty and the
        ' loop body never runs.
        ReDim tabTxt_QInd(nQmax - 1)
        ReDim tabTxt_Qx1Pos(nQmax - 1)
        ReDim tabTxt_Qx2Pos(nQmax - 1)
        ReDim tabTxt_Q1Value(nQmax - 1)
        ReDim tabTxt_Q2Value(nQmax - 1)

        ReDim tabErr_Qx1Pos(nQmax - 1)
        ReDim tabErr_Qx2Pos(nQmax - 1)
        ReDim tabErr_Q1Value(nQmax - 1)
        ReDim tabErr_Q2Value(nQmax - 1)

        ReDim tabCmb_QOrient(nQmax - 1)

        For Ind As Integer = 0 To nQmax - 1

            tabTxt_QInd(Ind) = New TextBox

            grp_FLineique.Controls.Add(tabTxt_QInd(Ind))

            tabTxt_QInd(Ind).Width = txt_qIndice.Width
            tabTxt_QInd(Ind).Left = txt_qIndice.Left
            tabTxt_QInd(Ind).Top = txt_qIndice.Top + (Ind + 1) * txt_Indice.Height

            ' The box shows a 1-based number while its name uses the 0-based index, so row 0 shows
            ' "1" and is named "QS_0".
            tabTxt_QInd(Ind).Text = CStr(Ind + 1)
            tabTxt_QInd(Ind).Name = "QS_" & CStr(Ind)
            tabTxt_QInd(Ind).TextAlign = HorizontalAlignment.Center
            tabTxt_QInd(Ind).ReadOnly = True
            tabTxt_QInd(Ind).BringToFront()
            tabTxt_QInd(Ind).BackColor = ColorFixe.Couleur

            tabTxt_Qx1Pos(Ind) = New TextBox

            grp_FLineique.Controls.Add(tabTxt_Qx1Pos(Ind))

            tabTxt_Qx1Pos(Ind).Width = txt_qX1.Width
            tabTxt_Qx1Pos(Ind).Left = txt_qX1.Left
            tabTxt_Qx1Pos(Ind).Top = txt_qX1.Top + (Ind + 1) * txt_qX1.Height

            tabTxt_Qx1Pos(Ind).Text = ""
            tabTxt_Qx1Pos(Ind).Name = "QX1_" & CStr(Ind)
            tabTxt_Qx1Pos(Ind).TextAlign = HorizontalAlignment.Center
            tabTxt_Qx1Pos(Ind).ReadOnly = lCourbe
            If lCourbe Then tabTxt_Qx1Pos(Ind).BackColor = ColorFixe.Couleur
            tabTxt_Qx1Pos(Ind).BringToFront()
            ' The x1 and x2 boxes share GestionXLineiqueChanged and the q1 and q2 boxes share
            ' GestionQLineiqueChanged. All editable boxes share the same Enter and Leave handlers.
            AddHandler tabTxt_Qx1Pos(Ind).TextChanged, AddressOf GestionXLineiqueChanged
            AddHandler tabTxt_Qx1Pos(Ind).Enter, AddressOf GestionEnterChargesD
            AddHandler tabTxt_Qx1Pos(Ind).Leave, AddressOf GestionExitTextBox

            tabErr_Qx1Pos(Ind) = New ErrorProvider
            PrepareErreurTextBox(tabErr_Qx1Pos(Ind), tabTxt_Qx1Pos(Ind), True)


            tabTxt_Q1Value(Ind) = New TextBox

            grp_FLineique.Controls.Add(tabTxt_Q1Value(Ind))

            tabTxt_Q1Value(Ind).Width = txt_qQ1.Width
            tabTxt_Q1Value(Ind).Left = txt_qQ1.Left
            tabTxt_Q1Value(Ind).Top = txt_qQ1.Top + (Ind + 1) * txt_qQ1.Height

            tabTxt_Q1Value(Ind).Text = ""
            tabTxt_Q1Value(Ind).Name = "QQ1_" & CStr(Ind)
            tabTxt_Q1Value(Ind).TextAlign = HorizontalAlignment.Center
            tabTxt_Q1Value(Ind).BringToFront()
            AddHandler tabTxt_Q1Value(Ind).TextChanged, AddressOf GestionQLineiqueChanged
            AddHandler tabTxt_Q1Value(Ind).Enter, AddressOf GestionEnterChargesD
            AddHandler tabTxt_Q1Value(Ind).Leave, AddressOf GestionExitTextBox

            tabErr_Q1Value(Ind) = New ErrorProvider
            PrepareErreurTextBox(tabErr_Q1Value(Ind), tabTxt_Q1Value(Ind), False)

            tabTxt_Qx2Pos(Ind) = New TextBox

            grp_FLineique.Controls.Add(tabTxt_Qx2Pos(Ind))

            tabTxt_Qx2Pos(Ind).Width = txt_qX2.Width
            tabTxt_Qx2Pos(Ind).Left = txt_qX2.Left
            tabTxt_Qx2Pos(Ind).Top = txt_qX2.Top + (Ind + 1) * txt_qX2.Height

            tabTxt_Qx2Pos(Ind).Text = ""
            tabTxt_Qx2Pos(Ind).Name = "QX2_" & CStr(Ind)
            tabTxt_Qx2Pos(Ind).TextAlign = HorizontalAlignment.Center
            tabTxt_Qx2Pos(Ind).ReadOnly = lCourbe
            If lCourbe Then tabTxt_Qx2Pos(Ind).BackColor = ColorFixe.Couleur
            tabTxt_Qx2Pos(Ind).BringToFront()
            AddHandler tabTxt_Qx2Pos(Ind).TextChanged, AddressOf GestionXLineiqueChanged
            AddHandler tabTxt_Qx2Pos(Ind).Enter, AddressOf GestionEnterChargesD
            AddHandler tabTxt_Qx2Pos(Ind).Leave, AddressOf GestionExitTextBox

            tabErr_Qx2Pos(Ind) = New ErrorProvider
            PrepareErreurTextBox(tabErr_Qx2Pos(Ind), tabTxt_Qx2Pos(Ind), False)

            tabTxt_Q2Value(Ind) = New TextBox

            grp_FLineique.Controls.Add(tabTxt_Q2Value(Ind))

            tabTxt_Q2Value(Ind).Width = txt_qQ2.Width
            tabTxt_Q2Value(Ind).Left = txt_qQ2.Left
            tabTxt_Q2Value(Ind).Top = txt_qQ2.Top + (Ind + 1) * txt_qQ2.Height

            tabTxt_Q2Value(Ind).Text = ""
            tabTxt_Q2Value(Ind).Name = "QQ2_" & CStr(Ind)
            tabTxt_Q2Value(Ind).TextAlign = HorizontalAlignment.Center
            tabTxt_Q2Value(Ind).ReadOnly = lCourbe
            If lCourbe Then tabTxt_Q2Value(Ind).BackColor = ColorFixe.Couleur
            tabTxt_Q2Value(Ind).BringToFront()
            AddHandler tabTxt_Q2Value(Ind).TextChanged, AddressOf GestionQLineiqueChanged
            AddHandler tabTxt_Q2Value(Ind).Enter, AddressOf GestionEnterChargesD
            AddHandler tabTxt_Q2Value(Ind).Leave, AddressOf GestionExitTextBox

            tabErr_Q2Value(Ind) = New ErrorProvider
            PrepareErreurTextBox(tabErr_Q2Value(Ind), tabTxt_Q2Value(Ind), False)

            tabCmb_QOrient(Ind) = New ComboBox

            grp_FLineique.Controls.Add(tabCmb_QOrient(Ind))

            tabCmb_QOrient(Ind).Width = txt_qOrientation.Width
            tabCmb_QOrient(Ind).Left = txt_qOrientation.Left
            ' The extra term adds the difference between the header height and the combo height,
            ' which lines the combo's bottom edge up with its row. With a header 20 high and a
            ' combo 21 high, the combo moves up by 1.
            tabCmb_QOrient(Ind).Top = txt_qOrientation.Top + (Ind + 1) * txt_qOrientation.Height + (txt_qOrientation.Height - tabCmb_QOrient(Ind).Height)
            tabCmb_QOrient(Ind).Name = "QO_" & CStr(Ind)
            tabCmb_QOrient(Ind).DropDownStyle = ComboBoxStyle.DropDownList
            tabCmb_QOrient(Ind).BringToFront()

            ' The order in which items are added fixes the index-to-orientation mapping used in
            ' MiseAJourChargeLineiqueI.
            tabCmb_QOrient(Ind).Items.Add(strQOrient(0))
            tabCmb_QOrient(Ind).Items.Add(strQOrient(1))
            tabCmb_QOrient(Ind).Items.Add(strQOrient(2))
            AddHandler tabCmb_QOrient(Ind).SelectedIndexChanged, AddressOf GestionOrientationQPChanged

        Next

    End Sub

    ''' <summary>
    ''' Shows and fills the first min(nQmax, load count) rows and hides the rest. With nQmax = 10
    ''' and 3 loads, rows 0 to 2 are filled and rows 3 to 9 hidden. With 12 loads, all 10 rows are
    ''' filled and loads 10 and 11 are left out.
    ''' </summary>
    Private Sub RemplirGrilleQLineique()

        Dim MaxForce As Integer

        MaxForce = Math.Min(nQmax, MyCharges(iCas).DistributedLoads.Count)

        For NumForce As Integer = 0 To MaxForce - 1

            AfficherChargeLineiqueI(NumForce)

        Next

        For NumForce As Integer = MaxForce To nQmax - 1

            CacherChargeLineiqueI(NumForce)

        Next
    End Sub

    ''' <summary>
    ''' Makes the data boxes of one row visible and then loads their values. The index box is never
    ''' hidden or shown here.
    ''' </summary>
    Private Sub AfficherChargeLineiqueI(ByVal Indice As Integer)

        tabTxt_Qx1Pos(Indice).Visible = True
        tabTxt_Q1Value(Indice).Visible = True
        tabTxt_Qx2Pos(Indice).Visible = True
        tabTxt_Q2Value(Indice).Visible = True
        ' The combo is hidden only for row 0 of case 0. Every other row of every case shows it.
        tabCmb_QOrient(Indice).Visible = (iCas > 0 Or Indice > 0)

        MiseAJourChargeLineiqueI(Indice)

    End Sub

    ''' <summary>
    ''' Writes load Indice of the current case into its row. Positions are formatted as lengths and
    ''' values as line forces through GetStringInUnit.
    ''' </summary>
    Private Sub MiseAJourChargeLineiqueI(ByVal Indice As Integer)
        Dim InitBuild As Boolean

        InitBuild = lBuild
        lBuild = True

        tabTxt_Qx1Pos(Indice).Text = GetStringInUnit(MyCharges(iCas).DistributedLoads(Indice).xPos1, Enu_TypeVariable.Longueur, 4, 3, False)
        tabTxt_Q1Value(Indice).Text = GetStringInUnit(MyCharges(iCas).DistributedLoads(Indice).ForceQ1, Enu_TypeVariable.ForceLineique, 4, 3, False)

        tabTxt_Qx2Pos(Indice).Text = GetStringInUnit(MyCharges(iCas).DistributedLoads(Indice).xPos2, Enu_TypeVariable.Longueur, 4, 3, False)
        tabTxt_Q2Value(Indice).Text = GetStringInUnit(MyCharges(iCas).DistributedLoads(Indice).ForceQ2, Enu_TypeVariable.ForceLineique, 4, 3, False)

        ' No Case Else is present, so any other orientation value leaves the combo's previous
        ' selection unchanged.
        Select Case MyCharges(iCas).DistributedLoads(Indice).Type
            Case Cls_ForceRepartie.Enu_Orientation.Verticale
                tabCmb_QOrient(Indice).SelectedIndex = 0
            Case Cls_ForceRepartie.Enu_Orientation.Normale
                tabCmb_QOrient(Indice).SelectedIndex = 1
            Case Cls_ForceRepartie.Enu_Orientation.Projetee
                tabCmb_QOrient(Indice).SelectedIndex = 2
        End Select

        lBuild = InitBuild

    End Sub

    ''' <summary>
    ''' Hides the data boxes and the combo but keeps their old text. The index box stays visible.
    ''' </summary>
    Private Sub CacherChargeLineiqueI(ByVal Indice As Integer)

        tabTxt_Qx1Pos(Indice).Visible = False
        tabTxt_Q1Value(Indice).Visible = False
        tabTxt_Qx2Pos(Indice).Visible = False
        tabTxt_Q2Value(Indice).Visible = False
        tabCmb_QOrient(Indice).Visible = False

    End Sub

    ''' <summary>
    ''' Selects the end-force position of the current case. A value that matches no Case leaves the
    ''' combo's selection unchanged.
    ''' </summary>
    Private Sub MAJ_CmbNLocation()

        Select Case MyCharges(iCas).EndNLocation
            Case Cls_Chargement.Enu_EndForce.UpperFlange
                cmb_PositionNGauche.SelectedIndex = 0
            Case Cls_Chargement.Enu_EndForce.BeamAxis
                cmb_PositionNGauche.SelectedIndex = 1
            Case Cls_Chargement.Enu_EndForce.LowerFlange
                cmb_PositionNGauche.SelectedIndex = 2
        End Select
    End Sub

    ''' <summary>
    ''' Each repaint reads MyCharges(iCas), so iCas must be a valid index whenever the picture box
    ''' is painted.
    ''' </summary>
    Private Sub img_Dessin_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles img_Dessin.Paint
        DrawCharges(e.Graphics, img_Dessin, MyCharges(iCas), tabPoutres(iPoutreEnCours), tab_Affiche)
    End Sub

End Class
