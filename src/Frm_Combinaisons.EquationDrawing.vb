Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Public Class Frm_Combinaisons
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Paints the load-combination formulas of the current beam (tabPoutres(iPoutreEnCours)) into
    ''' picture boxes, each box drawn in two rows: symbols with their factor names on top, and the
    ''' same terms with numeric factors below. Ticking a combination check box stores its state in a
    ''' flag array and invalidates its picture box. The box's Paint handler then passes that flag, a
    ''' formula index and the client size to one of the Draw methods. Each Draw method fills the
    ''' background, places columns at fixed fractions of the width, picks strings by index, sets the
    ''' shared BrushBlue and BrushBlack fields, then draws.
    ''' </summary>
    Private Sub DrawEquation(ByVal MyGr As System.Drawing.Graphics, ByVal lSelect As Boolean, ByVal Indice As Integer, ByVal sWi As Single, ByVal sHi As Single)
        Dim sml, smGSup, Gx As Single
        Dim DrawGsup, DrawGinf As Boolean
        Dim strGSup, strQ, strPsi0, strPsi2 As String
        Dim smG, smG1, smG2, sG As Single
        Dim smX As Single
        Dim smX1, smX2, smX3, smX4, smX5, smX6 As Single
        Dim SymboleG1, SymboleG2, SymboleQ As String
        Dim Yeq1, YeqB As Single
        Dim ValeurGSup, ValeurGInf, ValeurQ As String
        Dim ValeurPsi0 As String
        Dim GammaGSup As Single
        Dim AfficheString1, AfficheString2 As Boolean

        ' Gx is a fifth of the width of "x". It serves as the small gap between a factor and the
        ' load symbol to its right.
        Gx = MyGr.MeasureString("x", FontNormal).Width / 5
        ' smX first holds the text height, only so that the row positions can be computed. It is
        ' overwritten with a column position further down, so Yeq1 must be computed before that.
        smX = MyGr.MeasureString("X", FontNormal).Height
        sml = smX / 2

        ' Each row takes half of the box height, and text is centred in the top half. Example: sHi
        ' = 80 and text height 16 give Yeq1 = (40 - 16) / 2 = 12 and YeqB = 52.
        Yeq1 = (sHi / 2 - smX) / 2
        YeqB = Yeq1 + sHi / 2

        ' Load 0 and load 1 are the two permanent terms and load 2 is the variable term. All three
        ' must exist on the current beam, otherwise indexing fails before anything is drawn.
        SymboleG1 = tabPoutres(iPoutreEnCours).Chargements(0).Symbole
        SymboleG2 = tabPoutres(iPoutreEnCours).Chargements(1).Symbole
        SymboleQ = tabPoutres(iPoutreEnCours).Chargements(2).Symbole

        ' A selected formula is filled with MyBrushFond and an unselected one with MyBrushNoFond.
        ' This fill is the highlight, and it also erases the previous drawing before the redraw.
        If lSelect Then
            MyGr.FillRectangle(MyBrushFond, 0, 0, sWi, sHi)
        Else
            MyGr.FillRectangle(MyBrushNoFond, 0, 0, sWi, sHi)
        End If

        ' Columns are fractions of the width, so the formula scales with the box. Example: sWi =
        ' 500 gives smX = 110, smX1 = 270, smX2 = 430, and the plus signs at smX3 = 150 and smX4 =
        ' 310.
        smG = sWi * 0.05F
        sG = smG
        smG1 = 0.35F * sWi
        smG2 = 0.67F * sWi
        smX = 0.22F * sWi
        smX1 = smX + 0.32F * sWi
        smX2 = smX1 + 0.32F * sWi
        smX3 = smX + 0.08F * sWi
        smX4 = smX1 + 0.08F * sWi

        ' Cases 1 and 3 put the "y"/"0" combination factor on the third term, and cases 2 and 4
        ' put it on the second term. Cases 1 and 2 use GammaGSup and cases 3 and 4 use GammaGInf.
        ' Any other Indice leaves every value string Nothing and both flags False.
        Select Case Indice
            Case 1
                ValeurGSup = "G.Sup"
                DrawGsup = False
                DrawGinf = True
                ' Despite its name, ValeurGInf holds the numeric factor for the first permanent
                ' term on the bottom row. It is GammaGSup here and GammaGInf in cases 3 and 4.
                ValeurGInf = VB.Format(tabPoutres(iPoutreEnCours).Gamma.GammaGSup, "0.00")
                ValeurQ = VB.Format(tabPoutres(iPoutreEnCours).Gamma.GammaQ, "0.00")
                ' The term that carries the combination factor shows the product. Example: GammaQ
                ' = 1.5 and Psi0 = 0.7 give "1.05". VB.Format follows the current culture, so the
                ' decimal separator can print as a comma.
                ValeurPsi0 = VB.Format(tabPoutres(iPoutreEnCours).Gamma.GammaQ * tabPoutres(iPoutreEnCours).Chargements(2).Psi0, "0.00")
            Case 2
                ValeurGSup = "G.Sup"
                DrawGsup = True
                DrawGinf = False
                ValeurGInf = VB.Format(tabPoutres(iPoutreEnCours).Gamma.GammaGSup, "0.00")
                ' In cases 2 and 4 the product moves to the second column and uses load 1's Psi0.
                ' The third column then shows GammaQ alone.
                ValeurQ = VB.Format(tabPoutres(iPoutreEnCours).Gamma.GammaQ * tabPoutres(iPoutreEnCours).Chargements(1).Psi0, "0.00")
                ValeurPsi0 = VB.Format(tabPoutres(iPoutreEnCours).Gamma.GammaQ, "0.00")
            Case 3
                ValeurGSup = "G.Inf"
                DrawGsup = False
                DrawGinf = True
                ValeurGInf = VB.Format(tabPoutres(iPoutreEnCours).Gamma.GammaGInf, "0.00")
                ValeurQ = VB.Format(tabPoutres(iPoutreEnCours).Gamma.GammaQ, "0.00")
                ValeurPsi0 = VB.Format(tabPoutres(iPoutreEnCours).Gamma.GammaQ * tabPoutres(iPoutreEnCours).Chargements(2).Psi0, "0.00")
            Case 4
                ValeurGSup = "G.Inf"
                DrawGsup = True
                DrawGinf = False
                ValeurGInf = VB.Format(tabPoutres(iPoutreEnCours).Gamma.GammaGInf, "0.00")
                ValeurQ = VB.Format(tabPoutres(iPoutreEnCours).Gamma.GammaQ * tabPoutres(iPoutreEnCours).Chargements(1).Psi0, "0.00")
                ValeurPsi0 = VB.Format(tabPoutres(iPoutreEnCours).Gamma.GammaQ, "0.00")
        End Select

        ' BrushBlue and BrushBlack are form fields shared by every Draw method. They must be
        ' reassigned before any drawing, because the previous paint may have left the other
        ' selection state in them. Unselected formulas are drawn entirely with MyBrushUnSelected.
        If lSelect Then
            BrushBlue = MyBrushBlue
            BrushBlack = MyBrush
        Else
            BrushBlue = MyBrushUnSelected
            BrushBlack = MyBrushUnSelected
        End If

        ' The top-row factor before the first permanent term is "g" with the subscript from
        ' ValeurGSup ("G.Sup" or "G.Inf"). It is right-aligned so that it ends Gx before the
        ' symbol.
        DrawSymbol(MyGr, BrushBlue, "g", ValeurGSup, smX - Gx, Yeq1, sml, True, Enu_Alignement.Droite, FontNormal, FontSymbol, FontIndice, 0.5F)
        DrawSymbol(MyGr, BrushBlack, SymboleG1, "", smX, Yeq1, 0, False, Enu_Alignement.Gauche, FontNormal, FontSymbol, FontIndice, 0.5F)
        MyGr.DrawString("+", FontNormal, BrushBlack, smX3, Yeq1)

        ' The "y"/"0" factor is placed further left than the "g"/"Q" factor drawn at the same
        ' column. The offset is what LongueurChaine returns for the "g"/"Q" pair plus two Gx, so
        ' the two factors sit side by side instead of overlapping.
        If DrawGsup Then
            smGSup = smX1 - LongueurChaine(MyGr, "g", "Q", True, FontNormal, FontSymbol, FontIndice) - Gx * 2
            DrawSymbol(MyGr, BrushBlue, "y", "0", smGSup, Yeq1, sml, True, Enu_Alignement.Droite, FontNormal, FontSymbol, FontIndice, 0.5F)
        End If
        ' The second column always shows the "g"/"Q" factor, with or without the "y"/"0" drawn
        ' before it.
        DrawSymbol(MyGr, BrushBlue, "g", "Q", smX1 - Gx, Yeq1, sml, True, Enu_Alignement.Droite, FontNormal, FontSymbol, FontIndice, 0.5F)
        DrawSymbol(MyGr, BrushBlack, SymboleG2, "", smX1, Yeq1, 0, False, Enu_Alignement.Gauche, FontNormal, FontSymbol, FontIndice, 0.5F)
        MyGr.DrawString("+", FontNormal, BrushBlack, smX4, Yeq1)

        ' DrawGinf adds the "y"/"0" factor to the third column, using the same offset rule as the
        ' second column.
        If DrawGinf Then
            smGSup = smX2 - LongueurChaine(MyGr, "g", "Q", True, FontNormal, FontSymbol, FontIndice) - Gx * 2
            DrawSymbol(MyGr, BrushBlue, "y", "0", smGSup, Yeq1, sml, True, Enu_Alignement.Droite, FontNormal, FontSymbol, FontIndice, 0.5F)
        End If
        DrawSymbol(MyGr, BrushBlue, "g", "Q", smX2 - Gx, Yeq1, sml, True, Enu_Alignement.Droite, FontNormal, FontSymbol, FontIndice, 0.5F)
        DrawSymbol(MyGr, BrushBlack, SymboleQ, "", smX2, Yeq1, 0, False, Enu_Alignement.Gauche, FontNormal, FontSymbol, FontIndice, 0.5F)

        ' The bottom row repeats the top row at YeqB, with each factor replaced by its formatted
        ' number. The same right alignment at column - Gx puts the numbers under their symbols.
        DrawSymbol(MyGr, BrushBlue, ValeurGInf, "", smX - Gx, YeqB, sml, False, Enu_Alignement.Droite, FontNormal, FontSymbol, FontIndice, 0.5F)
        DrawSymbol(MyGr, BrushBlack, SymboleG1, "", smX, YeqB, 0, False, Enu_Alignement.Gauche, FontNormal, FontSymbol, FontIndice, 0.5F)
        MyGr.DrawString("+", FontNormal, BrushBlack, smX3, YeqB)

        DrawSymbol(MyGr, BrushBlue, ValeurQ, "", smX1 - Gx, YeqB, sml, False, Enu_Alignement.Droite, FontNormal, FontSymbol, FontIndice, 0.5F)
        DrawSymbol(MyGr, BrushBlack, SymboleG2, "", smX1, YeqB, 0, False, Enu_Alignement.Gauche, FontNormal, FontSymbol, FontIndice, 0.5F)
        MyGr.DrawString("+", FontNormal, BrushBlack, smX4, YeqB)

        ' ValeurPsi0 is the third-column number: the product in cases 1 and 3, and GammaQ alone in
        ' cases 2 and 4.
        DrawSymbol(MyGr, BrushBlue, ValeurPsi0, "", smX2 - Gx, YeqB, sml, False, Enu_Alignement.Droite, FontNormal, FontSymbol, FontIndice, 0.5F)
        DrawSymbol(MyGr, BrushBlack, SymboleQ, "", smX2, YeqB, 0, False, Enu_Alignement.Gauche, FontNormal, FontSymbol, FontIndice, 0.5F)

    End Sub

    ''' <summary>
    ''' Only fills the background in the selected or unselected colour. Picture boxes that draw no
    ''' formula still show their selection state this way.
    ''' </summary>
    Private Sub DrawFond(ByVal MyGr As System.Drawing.Graphics, ByVal lSelect As Boolean, ByVal sWi As Single, ByVal sHi As Single)
        If lSelect Then
            MyGr.FillRectangle(MyBrushFond, 0, 0, sWi, sHi)
        Else
            MyGr.FillRectangle(MyBrushNoFond, 0, 0, sWi, sHi)
        End If
    End Sub

    ''' <summary>
    ''' Draws the service-state formulas with the same layout as DrawEquation. Every term of this
    ''' family has factor 1 or a Psi0 value, so no "g" partial factors are drawn. The flags hide the
    ''' second or third term and choose which term carries the "y"/"0" factor.
    ''' </summary>
    Private Sub DrawEquationELS(ByVal MyGr As System.Drawing.Graphics, ByVal lSelect As Boolean, ByVal Indice As Integer, ByVal sWi As Single, ByVal sHi As Single)
        Dim sml, smGSup, Gx As Single
        Dim DrawGsup, DrawGinf As Boolean
        Dim strGSup, strQ, strPsi0, strPsi2 As String
        Dim smG, smG1, smG2, sG As Single
        Dim smX As Single
        Dim smX1, smX2, smX3, smX4, smX5, smX6 As Single
        Dim SymboleG1, SymboleG2, SymboleQ As String
        Dim Yeq1, YeqB As Single
        Dim ValeurGSup, ValeurGInf, ValeurQ As String
        Dim ValeurPsi0 As String
        Dim GammaGSup As Single
        Dim AfficheString1, AfficheString2, lDrawG2sup, lDrawQ2, lDrawG1inf, lDrawQ1 As Boolean
        Dim Cmt1, Cmt2, CmtQ1 As String
        Dim Cmt1Sup, Cmt2Sup, CmtQ1Sup As Single

        ' As in DrawEquation, smX holds the text height only until the row positions are computed
        ' below.
        Gx = MyGr.MeasureString("x", FontNormal).Width / 5
        smX = MyGr.MeasureString("X", FontNormal).Height
        sml = smX / 2

        ' The rows are positioned the same way as in DrawEquation. Example: sHi = 80 and text
        ' height 16 give rows at 12 and 52.
        Yeq1 = (sHi / 2 - smX) / 2
        YeqB = Yeq1 + sHi / 2

        SymboleG1 = tabPoutres(iPoutreEnCours).Chargements(0).Symbole
        SymboleG2 = tabPoutres(iPoutreEnCours).Chargements(1).Symbole
        SymboleQ = tabPoutres(iPoutreEnCours).Chargements(2).Symbole

        '----------------------------------------------------------
        'Tracer de la Ligne
        '----------------------------------------------------------
        If lSelect Then
            MyGr.FillRectangle(MyBrushFond, 0, 0, sWi, sHi)
        Else
            MyGr.FillRectangle(MyBrushNoFond, 0, 0, sWi, sHi)
        End If

        '----------------------------------------------------------
        'Calcul des offset
        '----------------------------------------------------------
        smG = sWi * 0.05F
        sG = smG
        smG1 = 0.35F * sWi
        smG2 = 0.67F * sWi
        smX = 0.22F * sWi
        smX1 = smX + 0.32F * sWi
        smX2 = smX1 + 0.32F * sWi
        smX3 = smX + 0.08F * sWi
        smX4 = smX1 + 0.08F * sWi

        ' Cmt1 is the "1.00" drawn before the first permanent term. It appears on the bottom row
        ' only.
        Cmt1 = VB.Format(1, "0.00")

        ' lDrawG1inf shows the second-column term (load 1), and lDrawQ1 shows the variable term
        ' (load 2). lDrawG2sup and lDrawQ2 add the "y"/"0" factor to those terms. Case 1 shows two
        ' terms, case 3 shows the first and variable terms, and cases 2 and 4 show all three.
        Select Case Indice
            Case 1
                lDrawG2sup = False
                lDrawQ2 = False
                lDrawG1inf = True
                lDrawQ1 = False

                ' ValeurGSup is the bottom-row number before load 1, and ValeurGInf is the number
                ' before load 2. An empty string is used only for a term that the flags hide.
                ValeurGSup = VB.Format(1, "0.00")
                ValeurGInf = ""
            Case 2
                lDrawG2sup = False
                lDrawQ2 = True
                lDrawG1inf = True
                lDrawQ1 = True

                ValeurGSup = VB.Format(1, "0.00")
                ' Only the variable term carries a combination factor here. Example: Psi0 = 0.7
                ' prints "0.70" before load 2.
                ValeurGInf = VB.Format(tabPoutres(iPoutreEnCours).Chargements(2).Psi0, "0.00")
            Case 3
                lDrawG2sup = False
                lDrawQ2 = False
                lDrawG1inf = False
                lDrawQ1 = True

                ' Case 3 hides load 1, so only the variable term gets a number, 1.00.
                ValeurGSup = ""
                ValeurGInf = VB.Format(1, "0.00")
            Case 4
                lDrawG2sup = True
                lDrawQ2 = False
                lDrawG1inf = True
                lDrawQ1 = True

                ' In case 4 load 1 carries its own Psi0, and the variable term gets 1.00.
                ValeurGSup = VB.Format(tabPoutres(iPoutreEnCours).Chargements(1).Psi0, "0.00")
                ValeurGInf = VB.Format(1, "0.00")
        End Select

        If lSelect Then
            BrushBlue = MyBrushBlue
            BrushBlack = MyBrush
        Else
            BrushBlue = MyBrushUnSelected
            BrushBlack = MyBrushUnSelected
        End If

        ' This "1.00" is drawn at YeqB, so the top row shows load 0 without any factor.
        DrawSymbol(MyGr, BrushBlue, Cmt1, "", smX - Gx, YeqB, sml, False, Enu_Alignement.Droite, FontNormal, FontSymbol, FontIndice, 0.5F)
        DrawSymbol(MyGr, BrushBlack, SymboleG1, "", smX, Yeq1, 0, False, Enu_Alignement.Gauche, FontNormal, FontSymbol, FontIndice, 0.5F)
        MyGr.DrawString("+", FontNormal, BrushBlack, smX3, Yeq1)

        ' The "y"/"0" factor is drawn only when load 1 itself is shown.
        If lDrawG1inf Then
            If lDrawG2sup Then
                DrawSymbol(MyGr, BrushBlue, "y", "0", smX1 - Gx, Yeq1, sml, True, Enu_Alignement.Droite, FontNormal, FontSymbol, FontIndice, 0.5F)
            End If
            DrawSymbol(MyGr, BrushBlack, SymboleG2, "", smX1, Yeq1, 0, False, Enu_Alignement.Gauche, FontNormal, FontSymbol, FontIndice, 0.5F)
        End If

        ' The second plus sign is needed only when both load 1 and the variable term are shown.
        ' The first plus sign, at smX3, is always drawn.
        If lDrawG1inf And lDrawQ1 Then MyGr.DrawString("+", FontNormal, BrushBlack, smX4, Yeq1)

        ' If load 1 is hidden, the variable term moves into the second column so the formula has
        ' no gap. Example: sWi = 500 puts it at 270 instead of 430.
        If lDrawQ1 Then
            ' Position du grand Psi pour le Cmt du Cas de charge Q2
            CmtQ1Sup = smX1
            If lDrawG1inf Then CmtQ1Sup = smX2
            If lDrawQ2 Then
                ' The factor ends two Gx before the symbol, which is twice the gap used for the
                ' numeric factors.
                DrawSymbol(MyGr, BrushBlue, "y", "0", CmtQ1Sup - Gx * 2, Yeq1, sml, True, Enu_Alignement.Droite, FontNormal, FontSymbol, FontIndice, 0.5F)
            End If
            DrawSymbol(MyGr, BrushBlack, SymboleQ, "", CmtQ1Sup, Yeq1, 0, False, Enu_Alignement.Gauche, FontNormal, FontSymbol, FontIndice, 0.5F)
        End If

        ' The bottom row follows the same flags and column choice as the top row, so every number
        ' stays under its symbol.
        DrawSymbol(MyGr, BrushBlack, SymboleG1, "", smX, YeqB, 0, False, Enu_Alignement.Gauche, FontNormal, FontSymbol, FontIndice, 0.5F)
        MyGr.DrawString("+", FontNormal, BrushBlack, smX3, YeqB)

        If lDrawG1inf Then
            DrawSymbol(MyGr, BrushBlue, ValeurGSup, "", smX1 - Gx, YeqB, sml, False, Enu_Alignement.Droite, FontNormal, FontSymbol, FontIndice, 0.5F)
            DrawSymbol(MyGr, BrushBlack, SymboleG2, "", smX1, YeqB, 0, False, Enu_Alignement.Gauche, FontNormal, FontSymbol, FontIndice, 0.5F)
        End If

        If lDrawG1inf And lDrawQ1 Then MyGr.DrawString("+", FontNormal, BrushBlack, smX4, YeqB)

        ' CmtQ1Sup is recomputed with the same rule as for the top row.
        If lDrawQ1 Then
            CmtQ1Sup = smX1
            If lDrawG1inf Then CmtQ1Sup = smX2
            DrawSymbol(MyGr, BrushBlue, ValeurGInf, "", CmtQ1Sup - Gx, YeqB, sml, False, Enu_Alignement.Droite, FontNormal, FontSymbol, FontIndice, 0.5F)
            DrawSymbol(MyGr, BrushBlack, SymboleQ, "", CmtQ1Sup, YeqB, 0, False, Enu_Alignement.Gauche, FontNormal, FontSymbol, FontIndice, 0.5F)
        End If

    End Sub

    ''' <summary>
    ''' The four service-state boxes pass their position in lSelectELS as the formula index plus
    ''' one. ClientRectangle sizes are integers, widened to Single for the layout.
    ''' </summary>
    Private Sub img_ELS_Eq01_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles img_ELS_Eq01.Paint
        DrawEquationELS(e.Graphics, lSelectELS(0), 1, img_ELS_Eq01.ClientRectangle.Width, img_ELS_Eq01.ClientRectangle.Height)
    End Sub
    Private Sub img_ELS_Eq02_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles img_ELS_Eq02.Paint
        DrawEquationELS(e.Graphics, lSelectELS(1), 2, img_ELS_Eq02.ClientRectangle.Width, img_ELS_Eq02.ClientRectangle.Height)
    End Sub
    Private Sub img_ELS_Eq03_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles img_ELS_Eq03.Paint
        DrawEquationELS(e.Graphics, lSelectELS(2), 3, img_ELS_Eq03.ClientRectangle.Width, img_ELS_Eq03.ClientRectangle.Height)
    End Sub
    Private Sub img_ELS_Eq04_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles img_ELS_Eq04.Paint
        DrawEquationELS(e.Graphics, lSelectELS(3), 4, img_ELS_Eq04.ClientRectangle.Width, img_ELS_Eq04.ClientRectangle.Height)
    End Sub
    ''' <summary>
    ''' Boxes 5 and 6 draw only the background, so ticking them changes just the highlight.
    ''' </summary>
    Private Sub img_ELS_Eq05_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles img_ELS_Eq05.Paint
        DrawFond(e.Graphics, lSelectELS(4), img_ELS_Eq05.ClientRectangle.Width, img_ELS_Eq05.ClientRectangle.Height)
    End Sub
    Private Sub img_ELS_Eq06_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles img_ELS_Eq06.Paint
        DrawFond(e.Graphics, lSelectELS(5), img_ELS_Eq06.ClientRectangle.Width, img_ELS_Eq06.ClientRectangle.Height)
    End Sub


    ''' <summary>
    ''' Draws the fire-case formulas in the same three-column layout. The first permanent term has
    ''' no factor. Load 1 and load 2 each carry a "y" factor whose subscript is chosen by Indice,
    ''' and the bottom row shows the matching Psi1 or Psi2 value.
    ''' </summary>
    Private Sub DrawEquationFeu(ByVal MyGr As System.Drawing.Graphics, ByVal lSelect As Boolean, ByVal Indice As Integer, ByVal sWi As Single, ByVal sHi As Single)
        Dim sml, smGSup, Gx As Single
        Dim DrawGsup, DrawGinf As Boolean
        Dim strGSup, strQ, strPsi0, strPsi2 As String
        Dim smG, smG1, smG2, sG As Single
        Dim smX As Single
        Dim smX1, smX2, smX3, smX4, smX5, smX6 As Single
        Dim SymboleG1, SymboleG2, SymboleQ As String
        Dim Yeq1, YeqB As Single
        Dim Cmt1, Cmt2 As String
        Dim ValeurPsi1, ValeurPsi2 As String
        Dim GammaGSup As Single

        Gx = MyGr.MeasureString("x", FontNormal).Width / 5
        smX = MyGr.MeasureString("X", FontNormal).Height
        sml = smX / 2

        Yeq1 = (sHi / 2 - smX) / 2
        YeqB = Yeq1 + sHi / 2

        SymboleG1 = tabPoutres(iPoutreEnCours).Chargements(0).Symbole
        SymboleG2 = tabPoutres(iPoutreEnCours).Chargements(1).Symbole
        SymboleQ = tabPoutres(iPoutreEnCours).Chargements(2).Symbole

        '----------------------------------------------------------
        'Tracer de la Ligne
        '----------------------------------------------------------
        If lSelect Then
            MyGr.FillRectangle(MyBrushFond, 0, 0, sWi, sHi)
        Else
            MyGr.FillRectangle(MyBrushNoFond, 0, 0, sWi, sHi)
        End If

        '----------------------------------------------------------
        'Calcul des offset
        '----------------------------------------------------------
        smG = sWi * 0.05F
        sG = smG
        smG1 = 0.35F * sWi
        smG2 = 0.67F * sWi
        smX = 0.22F * sWi
        smX1 = smX + 0.32F * sWi
        smX2 = smX1 + 0.32F * sWi
        smX3 = smX + 0.08F * sWi
        smX4 = smX1 + 0.08F * sWi

        ' Each case picks which of Psi1 and Psi2 applies to load 1 and to load 2. Indice outside 1
        ' to 3 leaves all four strings Nothing.
        Select Case Indice
            Case 1
                ' The subscripts are fixed literals with a comma. Unlike the formatted numbers,
                ' they do not change with the culture.
                Cmt1 = "1,1"
                Cmt2 = "2,2"
                ' Example: a Psi1 of 0.5 on load 1 prints "0.50" under the "y"/"1,1" factor. Case
                ' 2 uses Psi2 for both loads, and case 3 swaps them back to Psi1 for load 2.
                ValeurPsi1 = VB.Format(tabPoutres(iPoutreEnCours).Chargements(1).Psi1, "0.00")
                ValeurPsi2 = VB.Format(tabPoutres(iPoutreEnCours).Chargements(2).Psi2, "0.00")
            Case 2
                Cmt1 = "2,1"
                Cmt2 = "2,2"
                ValeurPsi1 = VB.Format(tabPoutres(iPoutreEnCours).Chargements(1).Psi2, "0.00")
                ValeurPsi2 = VB.Format(tabPoutres(iPoutreEnCours).Chargements(2).Psi2, "0.00")
            Case 3
                Cmt1 = "2,1"
                Cmt2 = "1,2"
                ValeurPsi1 = VB.Format(tabPoutres(iPoutreEnCours).Chargements(1).Psi2, "0.00")
                ValeurPsi2 = VB.Format(tabPoutres(iPoutreEnCours).Chargements(2).Psi1, "0.00")
        End Select

        If lSelect Then
            BrushBlue = MyBrushBlue
            BrushBlack = MyBrush
        Else
            BrushBlue = MyBrushUnSelected
            BrushBlack = MyBrushUnSelected
        End If

        ' No factor is drawn before load 0 on either row. The top row starts directly with its
        ' symbol.
        DrawSymbol(MyGr, BrushBlack, SymboleG1, "", smX, Yeq1, 0, False, Enu_Alignement.Gauche, FontNormal, FontSymbol, FontIndice, 0.5F)
        MyGr.DrawString("+", FontNormal, BrushBlack, smX3, Yeq1)
        ' Both "y" factors end two Gx before their symbol, as in the ELS formulas.
        DrawSymbol(MyGr, BrushBlue, "y", Cmt1, smX1 - Gx * 2, Yeq1, sml, True, Enu_Alignement.Droite, FontNormal, FontSymbol, FontIndice, 0.5F)
        DrawSymbol(MyGr, BrushBlack, SymboleG2, "", smX1, Yeq1, 0, False, Enu_Alignement.Gauche, FontNormal, FontSymbol, FontIndice, 0.5F)
        MyGr.DrawString("+", FontNormal, BrushBlack, smX4, Yeq1)
        DrawSymbol(MyGr, BrushBlue, "y", Cmt2, smX2 - Gx * 2, Yeq1, sml, True, Enu_Alignement.Droite, FontNormal, FontSymbol, FontIndice, 0.5F)
        DrawSymbol(MyGr, BrushBlack, SymboleQ, "", smX2, Yeq1, 0, False, Enu_Alignement.Gauche, FontNormal, FontSymbol, FontIndice, 0.5F)

        DrawSymbol(MyGr, BrushBlack, SymboleG1, "", smX, YeqB, 0, False, Enu_Alignement.Gauche, FontNormal, FontSymbol, FontIndice, 0.5F)
        MyGr.DrawString("+", FontNormal, BrushBlack, smX3, YeqB)
        ' The bottom-row values are right-aligned at column - Gx, under the factors above them.
        DrawSymbol(MyGr, BrushBlue, ValeurPsi1, "", smX1 - Gx, YeqB, sml, False, Enu_Alignement.Droite, FontNormal, FontSymbol, FontIndice, 0.5F)
        DrawSymbol(MyGr, BrushBlack, SymboleG2, "", smX1, YeqB, 0, False, Enu_Alignement.Gauche, FontNormal, FontSymbol, FontIndice, 0.5F)
        MyGr.DrawString("+", FontNormal, BrushBlack, smX4, YeqB)
        DrawSymbol(MyGr, BrushBlue, ValeurPsi2, "", smX2 - Gx, YeqB, sml, False, Enu_Alignement.Droite, FontNormal, FontSymbol, FontIndice, 0.5F)
        DrawSymbol(MyGr, BrushBlack, SymboleQ, "", smX2, YeqB, 0, False, Enu_Alignement.Gauche, FontNormal, FontSymbol, FontIndice, 0.5F)
    End Sub

    Private Sub img_Feu_Eq01_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles img_Feu_Eq01.Paint
        DrawEquationFeu(e.Graphics, lSelectFeu(0), 1, img_Feu_Eq01.ClientRectangle.Width, img_Feu_Eq01.ClientRectangle.Height)
    End Sub
    Private Sub img_Feu_Eq02_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles img_Feu_Eq02.Paint
        DrawEquationFeu(e.Graphics, lSelectFeu(1), 2, img_Feu_Eq02.ClientRectangle.Width, img_Feu_Eq02.ClientRectangle.Height)
    End Sub
    Private Sub img_Feu_Eq03_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles img_Feu_Eq03.Paint
        DrawEquationFeu(e.Graphics, lSelectFeu(2), 3, img_Feu_Eq03.ClientRectangle.Width, img_Feu_Eq03.ClientRectangle.Height)
    End Sub
    Private Sub img_Feu_Eq04_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles img_Feu_Eq04.Paint
        DrawFond(e.Graphics, lSelectFeu(3), img_Feu_Eq04.ClientRectangle.Width, img_Feu_Eq04.ClientRectangle.Height)
    End Sub
    Private Sub img_Feu_Eq05_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles img_Feu_Eq05.Paint
        DrawFond(e.Graphics, lSelectFeu(4), img_Feu_Eq05.ClientRectangle.Width, img_Feu_Eq05.ClientRectangle.Height)
    End Sub

    ''' <summary>
    ''' Draws the construction-stage formulas, which have only two terms: load 0 in lower case and
    ''' load 3. Indice 1 draws a two-row formula with "g" factors and their values. Indice 2 draws a
    ''' single row without factors, centred vertically.
    ''' </summary>
    Private Sub DrawEquationConstruction(ByVal MyGr As System.Drawing.Graphics, ByVal lSelect As Boolean, ByVal Indice As Integer, ByVal sWi As Single, ByVal sHi As Single)
        Dim sml, smGSup, Gx As Single
        Dim DrawGsup, DrawGinf As Boolean
        Dim strGSup, strQ As String
        Dim smG, smG1, smG2, sG As Single
        Dim smX As Single
        Dim smX1, smX2, smX3, smX4 As Single
        Dim SymboleG1, SymboleQ As String
        Dim Yeq1, YeqB As Single
        Dim ValeurGSup, ValeurGInf, ValeurQ As String
        Dim GammaGSup As Single
        Dim FontCoefGammaG As Font
        Dim smH As Single

        Dim sYeq1, sYeqB As Single

        ' The permanent symbol is lowercased for this family. Load 3 is the construction load, so
        ' the beam needs at least four loads.
        SymboleG1 = tabPoutres(iPoutreEnCours).Chargements(0).Symbole.ToLower
        SymboleQ = tabPoutres(iPoutreEnCours).Chargements(3).Symbole

        Gx = MyGr.MeasureString("x", FontNormal).Width / 5
        ' The text height goes into smH rather than smX, so overwriting smX with the column
        ' position below does not disturb the row positions.
        smH = MyGr.MeasureString("X", FontNormal).Height
        sml = smH / 2

        '----------------------------------------------------------
        'Tracer de la Ligne
        '----------------------------------------------------------
        If lSelect Then
            MyGr.FillRectangle(MyBrushFond, 0, 0, sWi, sHi)
        Else
            MyGr.FillRectangle(MyBrushNoFond, 0, 0, sWi, sHi)
        End If

        '----------------------------------------------------------
        'Calcul des offset
        '----------------------------------------------------------
        smG = sWi * 0.05F
        sG = smG
        smG1 = 0.35F * sWi
        smG2 = 0.67F * sWi
        smX = 0.22F * sWi
        smX1 = smX + 0.32F * sWi
        smX2 = smX1 + 0.32F * sWi
        smX3 = smX + 0.08F * sWi
        smX4 = smX1 + 0.08F * sWi

        ' Any Indice other than 1 or 2 leaves sYeq1 at 0 and DrawGsup False, so only the symbols
        ' are drawn, at the top edge.
        Select Case Indice
            Case 1
                DrawGsup = True
                ValeurGSup = VB.Format(tabPoutres(iPoutreEnCours).Gamma.GammaGSup, "0.00")
                ValeurQ = VB.Format(tabPoutres(iPoutreEnCours).Gamma.GammaQ, "0.00")
                ' Example: sHi = 80 and smH = 16 give two rows, at 12 and 52.
                sYeq1 = (sHi / 2 - smH) / 2
                sYeqB = sYeq1 + sHi / 2
            Case 2
                DrawGsup = False
                ' A single row is centred in the whole box. Example: (80 - 16) / 2 = 32. sYeqB and
                ' the value strings are never set here, because the bottom row is drawn only for
                ' Indice 1.
                sYeq1 = (sHi - smH) / 2
        End Select

        If lSelect Then
            BrushBlue = MyBrushBlue
            BrushBlack = MyBrush
        Else
            BrushBlue = MyBrushUnSelected
            BrushBlack = MyBrushUnSelected
        End If

        ' The "g" factors use the same right alignment at column - Gx as the bottom-row numbers.
        If DrawGsup Then DrawSymbol(MyGr, BrushBlue, "g", "G.Sup", smX - Gx, sYeq1, sml, True, Enu_Alignement.Droite, FontNormal, FontSymbol, FontIndice, 0.5F)
        DrawSymbol(MyGr, BrushBlack, SymboleG1, "", smX, sYeq1, 0, False, Enu_Alignement.Gauche, FontNormal, FontSymbol, FontIndice, 0.5F)
        MyGr.DrawString("+", FontNormal, BrushBlack, smX3, sYeq1)
        If DrawGsup Then DrawSymbol(MyGr, BrushBlue, "g", "Q", smX1 - Gx, sYeq1, sml, True, Enu_Alignement.Droite, FontNormal, FontSymbol, FontIndice, 0.5F)
        DrawSymbol(MyGr, BrushBlack, SymboleQ, "", smX1, sYeq1, 0, False, Enu_Alignement.Gauche, FontNormal, FontSymbol, FontIndice, 0.5F)

        ' The numeric row is tied to Indice and not to DrawGsup. It relies on case 1 being the
        ' only one that sets sYeqB, ValeurGSup and ValeurQ.
        If Indice = 1 Then
            DrawSymbol(MyGr, BrushBlue, ValeurGSup, "", smX - Gx, sYeqB, sml, False, Enu_Alignement.Droite, FontNormal, FontSymbol, FontIndice, 0.5F)
            DrawSymbol(MyGr, BrushBlack, SymboleG1, "", smX, sYeqB, 0, False, Enu_Alignement.Gauche, FontNormal, FontSymbol, FontIndice, 0.5F)
            MyGr.DrawString("+", FontNormal, BrushBlack, smX3, sYeqB)
            DrawSymbol(MyGr, BrushBlue, ValeurQ, "", smX1 - Gx, sYeqB, sml, False, Enu_Alignement.Droite, FontNormal, FontSymbol, FontIndice, 0.5F)
            DrawSymbol(MyGr, BrushBlack, SymboleQ, "", smX1, sYeqB, 0, False, Enu_Alignement.Gauche, FontNormal, FontSymbol, FontIndice, 0.5F)
        End If

    End Sub

    ''' <summary>
    ''' The construction ultimate-state box uses the two-row formula (Indice 1). The second
    ''' ultimate-state box draws only the background.
    ''' </summary>
    Private Sub img_ConstructionELU_Eq01_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles img_ConstructionELU_Eq01.Paint
        DrawEquationConstruction(e.Graphics, lSelectELCU(0), 1, img_ConstructionELU_Eq01.ClientRectangle.Width, img_ConstructionELU_Eq01.ClientRectangle.Height)
    End Sub
    Private Sub img_ConstructionELU_Eq02_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles img_ConstructionELU_Eq02.Paint
        DrawFond(e.Graphics, lSelectELCU(1), img_ConstructionELU_Eq02.ClientRectangle.Width, img_ConstructionELU_Eq02.ClientRectangle.Height)
    End Sub
    ''' <summary>
    ''' The construction service-state box uses the single-row formula (Indice 2), with its own flag
    ''' array, lSelectELCS.
    ''' </summary>
    Private Sub img_ConstructionELS_Eq01_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles img_ConstructionELS_Eq01.Paint
        DrawEquationConstruction(e.Graphics, lSelectELCS(0), 2, img_ConstructionELS_Eq01.ClientRectangle.Width, img_ConstructionELS_Eq01.ClientRectangle.Height)
    End Sub
    Private Sub img_ConstructionELS_Eq02_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles img_ConstructionELS_Eq02.Paint
        DrawFond(e.Graphics, lSelectELCS(1), img_ConstructionELS_Eq02.ClientRectangle.Width, img_ConstructionELS_Eq02.ClientRectangle.Height)
    End Sub

    ''' <summary>
    ''' Each check box writes its state to the matching slot of lSelectELU, then asks its picture
    ''' box to repaint. The new highlight and brushes appear only on that repaint.
    ''' </summary>
    Private Sub chk_ELUCombinaison01_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_ELUCombinaison01.CheckedChanged
        ' sender is read late-bound (Option Strict Off), so this works only while the event comes
        ' from a control with a Checked property.
        lSelectELU(0) = sender.checked
        ' Invalidate only queues a repaint. The flag must be stored first, so that the Paint
        ' handler reads the new state.
        img_ELU_Eq01.Invalidate()
    End Sub

    Private Sub chk_ELUCombinaison02_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_ELUCombinaison02.CheckedChanged
        lSelectELU(1) = sender.checked
        img_ELU_Eq02.Invalidate()

    End Sub

    Private Sub chk_ELUCombinaison03_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_ELUCombinaison03.CheckedChanged
        lSelectELU(2) = sender.checked
        img_ELU_Eq03.Invalidate()

    End Sub

    Private Sub chk_ELUCombinaison04_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_ELUCombinaison04.CheckedChanged
        lSelectELU(3) = sender.checked
        img_ELU_Eq04.Invalidate()

    End Sub

    ''' <summary>
    ''' Combination 5 also has editable text boxes and labels. After storing the flag, it passes the
    ''' new state to MAJ_TextBoxesSelected together with that combination's three text boxes and
    ''' three labels.
    ''' </summary>
    Private Sub chk_ELUCombinaison05_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_ELUCombinaison05.CheckedChanged
        lSelectELU(4) = sender.checked
        img_ELU_Eq05.Invalidate()
        MAJ_TextBoxesSelected(lSelectELU(4), txt_ELU05_GG, txt_ELU05_GQ1, txt_ELU05_GQ2, etq_ELU05_G, etq_ELU05_Q1, etq_ELU05_Q2)
    End Sub
End Class
