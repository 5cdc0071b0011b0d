Imports System.Math
Imports System.Drawing.Drawing2D

Partial Public Class Frm_SectionsNewBase
    Inherits System.Windows.Forms.Form


    'Exceptionnels

    'Dessin de la courbe de réduction


    'Filtre des possibilités 

    'Couleur par defaut non possible

    'Controle de la couverture de la nuance

    'Phrase à afficher si nuance non couvterte

    'Mail en cas de survey

    'Prise en compte des liens hypertextes


    'Traitement de la grille des aciers
    '**********************************

    Private Sub TransfertGridAcier(ByVal Nuance As String, ByVal Qualite As String, ByVal Reduction As String,
                                   ByVal MySection As Cls_Section)
        ' Copies one catalogue entry (grade, quality, reduction curve) into MySection.AcierNew:
        ' its scalar properties, a fresh copy of its thickness ranges, and, when the standard
        ' index is found, the product standard.
        Dim index As Integer
        Dim i As Integer
        Dim MyPl As strucPlage


        MySection.AcierNew.Nuance = Nuance
        MySection.AcierNew.Qualite = Qualite
        MySection.AcierNew.Reduction = Reduction

        MySection.AcierNew.EpMax = SteelBase.Grades(Nuance).Qualites(Qualite).ReductionCurv(Reduction).EpMax
        MySection.AcierNew.iBase = SteelBase.Grades(Nuance).Qualites(Qualite).ReductionCurv(Reduction).iBase
        MySection.AcierNew.iStandart = SteelBase.Grades(Nuance).Qualites(Qualite).ReductionCurv(Reduction).StIndex

        ' The ranges are cleared before refilling, so ranges from a previously selected steel do
        ' not remain mixed with the new ones.
        MySection.AcierNew.Plages.Clear()
        ' MyPl is one variable reused for every range, and each pass overwrites its Ep, Fy and Fu
        ' before adding it.
        For i = 0 To SteelBase.Grades(Nuance).Qualites(Qualite).ReductionCurv(Reduction).Plages.Count - 1
            MyPl.Ep = SteelBase.Grades(Nuance).Qualites(Qualite).ReductionCurv(Reduction).Plages(i).Ep
            MyPl.Fy = SteelBase.Grades(Nuance).Qualites(Qualite).ReductionCurv(Reduction).Plages(i).Fy
            MyPl.Fu = SteelBase.Grades(Nuance).Qualites(Qualite).ReductionCurv(Reduction).Plages(i).Fu
            MySection.AcierNew.Plages.Add(MyPl)
        Next

        'Reference au tableau
        index = SteelBase.IndexStd.IndexOf(SteelBase.Grades(Nuance).Qualites(Qualite).ReductionCurv(Reduction).StIndex)
        ' If StIndex is not in IndexStd, IndexOf returns -1 and NormeProduit and iTabStandart keep
        ' whatever values they already had.
        If index > -1 Then
            MySection.AcierNew.NormeProduit = SteelBase.NormeStd(index)
            MySection.AcierNew.iTabStandart = index
        End If
    End Sub


    Private Sub GestionCustomSteelChanged(sender As Object, e As EventArgs) _
        Handles txt_FuFS.TextChanged, txt_FyFS.TextChanged
        Dim lValide As Boolean
        Dim MyValue As Double
        ' While lBuild is True the handler returns at once, so text set while the form is being
        ' filled is not written back into the sections.
        If lBuild = True Then Exit Sub
        lValide = (sender.name = txt_FyFS.Name)

        ' A True return is treated as a rejected entry and only recolours the box. The lower bound
        ' is 0 and the upper bound is switched off by the False argument. An accepted value is
        ' scaled by kUnitPression to internal pressure units before being stored.
        If Mod_Outils.ValideSaisieTextBox(sender, True, 0, False, 0, MyValue) Then
            sender.forecolor = ColorError.Couleur
        Else
            sender.ForeColor = ColorOK.Couleur
            TransfertAcierCustom(lValide, MyValue * kUnitPression(indUnitPression))
            ' After storing, the section picture is invalidated so it repaints, and
            ' MAJ_DonneesFinales refreshes the derived data from the updated sections.
            img_Section.Invalidate()
            MAJ_DonneesFinales()
        End If
    End Sub

    Private Sub GestionChangeDimensions(sender As Object, e As EventArgs) Handles txt_Rc.TextChanged,
        txt_Tw.TextChanged, txt_Tf.TextChanged, txt_Bf.TextChanged, txt_Ht.TextChanged
        Dim MyBorneInf, MyBorneSup, MyVal As Double
        Dim Dim_Dimension As EnuDimSection
        If lBuild = True Then Exit Sub

        ' Each dimension box gets its own accepted range in internal length units: height 0.05 to
        ' 2, flange width 0.05 to 0.5, flange and web thickness EPMINI to 0.1, root radius 0 to
        ' 0.1.
        Select Case sender.name
            Case txt_Ht.Name
                MyBorneSup = 2
                MyBorneInf = 0.05
                Dim_Dimension = EnuDimSection.Hauteur
            Case txt_Bf.Name
                MyBorneSup = 0.5
                MyBorneInf = 0.05
                Dim_Dimension = EnuDimSection.LargeurSem
            Case txt_Tf.Name
                MyBorneSup = 0.1
                MyBorneInf = EPMINI
                Dim_Dimension = EnuDimSection.EpSem
            Case txt_Tw.Name
                MyBorneSup = 0.1
                MyBorneInf = EPMINI
                Dim_Dimension = EnuDimSection.EpAme
            Case txt_Rc.Name
                MyBorneSup = 0.1
                MyBorneInf = 0
                Dim_Dimension = EnuDimSection.RayonC
        End Select


        ' Bounds are converted into display units for validation, and the accepted value is
        ' converted back by multiplying with the same kUnitLongueur factor. For example, a factor
        ' of 0.001 turns the 0.1 upper bound into 100 display units, and a typed 20 is stored as
        ' 0.02.
        If Mod_Outils.ValideSaisieTextBox(sender, True, MyBorneInf / kUnitLongueur(indUnitDimensions), True,
                                          MyBorneSup / kUnitLongueur(indUnitDimensions), MyVal) Then
            sender.ForeColor = ColorError.Couleur
        Else
            sender.ForeColor = ColorOK.Couleur
            TransfertDimensions(Dim_Dimension, MyVal * kUnitLongueur(indUnitDimensions))
            img_Section.Invalidate()
            MAJ_DonneesFinales()
        End If

    End Sub

    ''' <summary>
    ''' Routes a custom strength to the chords. In symmetric mode both chords receive it; otherwise
    ''' only the chord on the selected tab does.
    ''' </summary>
    Private Sub TransfertAcierCustom(ByVal lFy As Boolean, ByVal Valeur As Double)
        'En mode symetrique
        If lSymetric = True Then
            TransfertAcierCustom(lFy, Valeur, MySectionInf.AcierNew)
            TransfertAcierCustom(lFy, Valeur, MySectionSup.AcierNew)
            Exit Sub
        End If

        'En mode non symétrique
        Select Case SelectedChord
            Case EnuChord.TopChord
                TransfertAcierCustom(lFy, Valeur, MySectionSup.AcierNew)
            Case EnuChord.BotChord
                TransfertAcierCustom(lFy, Valeur, MySectionInf.AcierNew)
        End Select
    End Sub

    ''' <summary>
    ''' Sets FyImpose when lFy is True and FuImpose otherwise, so a single handler can serve both
    ''' text boxes.
    ''' </summary>
    Private Sub TransfertAcierCustom(ByVal lFy As Boolean, ByVal Valeur As Double, ByRef MySteel As Cls_SteelNew)
        If lFy = True Then
            MySteel.FyImpose = Valeur
        Else
            MySteel.FuImpose = Valeur
        End If
    End Sub


    ''' <summary>
    ''' Same routing rule as TransfertAcierCustom, applied to a geometric dimension.
    ''' </summary>
    Private Sub TransfertDimensions(ByVal Variable As EnuDimSection, ByVal Valeur As Double)
        'En mode symetrique
        If lSymetric = True Then
            TransfertDimensions(Variable, Valeur, MySectionInf)
            TransfertDimensions(Variable, Valeur, MySectionSup)
            Exit Sub
        End If

        'En mode non symétrique
        Select Case SelectedChord
            Case EnuChord.BotChord
                TransfertDimensions(Variable, Valeur, MySectionInf)
            Case EnuChord.TopChord
                TransfertDimensions(Variable, Valeur, MySectionSup)
        End Select
    End Sub

    ''' <summary>
    ''' Maps the edited dimension to the matching Cls_Section property. A value outside the
    ''' enumeration changes nothing.
    ''' </summary>
    Private Sub TransfertDimensions(ByVal Variable As EnuDimSection, ByVal Valeur As Double, ByVal MySection As Cls_Section)
        Select Case Variable
            Case EnuDimSection.Hauteur
                MySection.Ht = Valeur
            Case EnuDimSection.LargeurSem
                MySection.Bf = Valeur
            Case EnuDimSection.EpSem
                MySection.Tf = Valeur
            Case EnuDimSection.EpAme
                MySection.Tw = Valeur
            Case EnuDimSection.RayonC
                MySection.Rc = Valeur
        End Select
    End Sub

    ''' <summary>
    ''' Marks the selected chord, or both chords in symmetric mode, as user-defined. The flag is set
    ''' on the section and on its steel together so the two stay consistent.
    ''' </summary>
    Private Sub TransfertSaisieIsCustom(ByVal lCustom As Boolean)
        'En mode symetrique
        If lSymetric = True Then
            TransfertSaisieIsCustom(lCustom, MySectionInf)
            TransfertSaisieIsCustom(lCustom, MySectionSup)
            Exit Sub
        End If

        'En mode non symétrique
        Select Case SelectedChord
            Case EnuChord.BotChord
                TransfertSaisieIsCustom(lCustom, MySectionInf)
            Case EnuChord.TopChord
                TransfertSaisieIsCustom(lCustom, MySectionSup)
        End Select
    End Sub

    Private Sub TransfertSaisieIsCustom(ByVal lCustom As Boolean, ByVal MySection As Cls_Section)
        MySection.lUser = lCustom
        MySection.AcierNew.lUser = lCustom
    End Sub

    ''' <summary>
    ''' The curve is drawn in normal colours when the selected chord's grade is covered or expert
    ''' mode is on. Otherwise lNuanceOK is False, which greys the plot and adds the warning overlay.
    ''' </summary>
    Private Sub img_ReductionCurve_Paint(sender As Object, e As PaintEventArgs) Handles img_ReductionCurve.Paint
        Dim lNuanceOK As Boolean
        Select Case SelectedChord
            Case EnuChord.TopChord
                lNuanceOK = lNuanceTopOK Or InfoACB.lExpert
            Case EnuChord.BotChord
                lNuanceOK = lNuanceBotOK Or InfoACB.lExpert
        End Select
        DrawReductionCurves(e.Graphics, img_ReductionCurve.ClientRectangle.Height,
                            img_ReductionCurve.ClientRectangle.Width, lNuanceOK)
    End Sub


    ''' <summary>
    ''' Plots the strength-versus-thickness steps of the grade selected in GridAciers, highlights
    ''' the selected quality and reduction curve, marks the chord's governing thickness and its
    ''' yield strength, adds a title, and overlays the warning when lNuanceOK is False.
    ''' </summary>
    Public Sub DrawReductionCurves(ByVal MyGr As Graphics, ByVal sHI As Single, ByVal sWI As Single,
                                   ByVal lNuanceOK As Boolean)
        Dim Couleur1, CouleurCourante, CouleurTextNoSelect, CouleurTextSelect As Color
        Dim Fnt, FntValeurs As Font
        Dim MyPen As Pen
        Dim MyText, MyTextEp As String
        Dim EpMin, EpMax, EpProf, FyCalcul, EpCourbeRef, ValeurMax, xUniversBoni, zUniversBoni As Double
        Dim H_Text, W_Text As Single
        Dim NuanceTexte As String
        Dim iEp As Integer
        Dim lSelect As Boolean
        Dim MyBrush, MyBrushText As Brush

        'Couleurs par défaut
        Fnt = New Font(MyFontNormal.Name, 8, FontStyle.Bold)

        Couleur1 = Color.Black

        'Style du crayon en fonction de la validité de la nuance
        If lNuanceOK = True Then
            MyPen = New Pen(Couleur1)
            MyBrush = New SolidBrush(Couleur1)
            CouleurTextNoSelect = Color.DarkGray
            CouleurTextSelect = System.Drawing.Color.DarkOrange
            MyBrushText = New SolidBrush(Color.DarkRed)
        Else
            MyPen = New Pen(ColorNotPossible)
            MyBrush = New SolidBrush(ColorNotPossible)
            CouleurTextNoSelect = ColorNotPossible
            CouleurTextSelect = ColorNotPossible
            MyBrushText = New SolidBrush(ColorNotPossible)
        End If


        'Récupération des caractéristiques au pied et de l'épaisseur de la semelle 
        Select Case SelectedChord
            Case EnuChord.BotChord
                EpProf = Max(MySectionInf.Tw, MySectionInf.Tf)
                FyCalcul = MySectionInf.AcierNew.LimiteFy(EpProf)
                EpCourbeRef = MySectionInf.AcierNew.EpMax
            Case EnuChord.TopChord
                EpProf = Max(MySectionSup.Tw, MySectionSup.Tf)
                FyCalcul = MySectionSup.AcierNew.LimiteFy(EpProf)
                EpCourbeRef = MySectionSup.AcierNew.EpMax
        End Select


        'Gestion du rafraichissement lorsque la grille n'est pas encore renseignée
        If GridAciers.Rows.Count <= 0 Then
            Fnt.Dispose()
            MyPen.Dispose()
            MyBrush.Dispose()
            MyBrushText.Dispose()
            Exit Sub
        End If

        'Recupération des nuances possible
        Dim x As Integer
        ' The grid's first three columns hold grade, quality and reduction name. The row of the
        ' first selected cell decides which curve is highlighted.
        x = GridAciers.SelectedCells(0).RowIndex
        Dim MyGrade_S As String = GridAciers.Item(0, x).Value.ToString
        Dim MyQualite_S As String = GridAciers.Item(1, x).Value.ToString
        Dim MyReduction_S As String = GridAciers.Item(2, x).Value.ToString

        'Calcul du ratio d'affichage
        Dim ZAffichage As strAffichage
        Dim kCurvBase As Double
        ' The frame covers every curve of the grade, not only the selected one, so switching
        ' quality or reduction keeps the same axes. EpMax is widened to the section thickness so
        ' the thickness marker always fits.
        ExtraitValeursEnveloppeAciers(MyGrade_S, DrawProperty, EpMin, EpMax, ValeurMax)
        EpMax = Max(EpMax, EpProf)
        ' kCurvBase scales strengths so the vertical range fills the picture at the same aspect
        ' ratio as the thickness range. With EpMin 0, EpMax 100, ValeurMax 400, sHI 200 and sWI
        ' 400, k is 0.125, so zMax is 50, which matches the 100 by 50 box to 400 by 200 pixels.
        kCurvBase = (EpMax / ValeurMax) * sHI / sWI
        Dim xMin As Double = EpMin
        Dim xMax As Double = EpMax
        Dim zMin As Double = 0
        Dim zMax As Double = ValeurMax * kCurvBase
        ParametresAffichage(ZAffichage, xMin, zMin, xMax - xMin, zMax - zMin, sWI, sHI)

        'Calcul de l'espace à mettre en haut à gauche 
        'pour afficher la légende de l'axe et les tirets pour 
        'les courbes pas possible

        'Recherche de la hauteur Txt pour l'axe vertical
        MyText = "fy (MPa)"
        H_Text = MyGr.MeasureString(MyText, Fnt).Height
        MyTextEp = "t (" & tabUnitLongueur(indUnitDimensions) & ")"
        W_Text = MyGr.MeasureString(MyTextEp, Fnt).Width
        ' The label sizes measured in pixels are divided by ZAffichage.CRed and added to the
        ' ranges. This leaves room above for the fy label, to the right for the t label, and,
        ' below zero, two text heights for the thickness values. ParametresAffichage is then
        ' called again with the enlarged box.
        zMax += ((H_Text) / ZAffichage.CRed)
        xMax += (W_Text) / ZAffichage.CRed

        'Calcul du facteur d'affichage final et récup des valeurs max 
        ' à ces dimensions.
        zMin -= (2 * H_Text) / ZAffichage.CRed
        ParametresAffichage(ZAffichage, xMin, zMin, xMax - xMin, zMax - zMin, sWI, sHI)


        'Dessin des flèches des axes
        AddFleche(MyGr, MyPen, 0, 0, xMax, 0, ZAffichage, False, True)
        AddFleche(MyGr, MyPen, 0, 0, 0, zMax, ZAffichage, False, True)

        'Ajout des titres des axes
        AddTexte(MyGr, MyBrush, MyText, Fnt, 0, zMax, ZAffichage, _
            HorizontalAlignment.Left, VerticalAlignement.Middle)
        AddTexte(MyGr, MyBrush, MyTextEp, Fnt, xMax, 0, ZAffichage, _
            HorizontalAlignment.Right, VerticalAlignement.Top)


        'Dessin des courbes
        For Each MyQ In SteelBase.Grades(MyGrade_S).Qualites

            For Each MyR In MyQ.Value.ReductionCurv

                'Définition de l'épaisseur et donc du dessin de la courbe
                'sélectionnée
                If MyQualite_S = (MyQ.Key) And MyReduction_S = MyR.Key Then
                    CouleurCourante = CouleurTextSelect
                    iEp = 2
                    lSelect = True
                Else
                    CouleurCourante = CouleurTextNoSelect
                    iEp = 1
                    lSelect = False
                End If

                'Dessin de la ligne en gras si selection 
                If lSelect Then
                    DrawReductionCurve(MyGr, ZAffichage, kCurvBase, lSelect, MyR.Value.EpMax,
                                       MyR.Value.Plages, CouleurCourante, iEp, lNuanceOK)
                End If

            Next

        Next


        'Dessin de l'epaisseur de profil et de la limite Fy admissible à ces dimensions
        'et ajout du texte correspondant
        zUniversBoni = yUnivers(ZAffichage, sHI)
        xUniversBoni = xUnivers(ZAffichage, sWI / 2)
        DrawEpEtFyCalcul(MyGr, ZAffichage, kCurvBase, EpCourbeRef, EpProf, FyCalcul, _
                         xUniversBoni, zUniversBoni, Fnt, lNuanceOK)

        'Ajout du titre 
        NuanceTexte = MyGrade_S & " - " & MyQualite_S

        FntValeurs = New Font(MyFontNormal.Name, 8, FontStyle.Bold)
        W_Text = MyGr.MeasureString(NuanceTexte, FntValeurs).Width
        H_Text = MyGr.MeasureString(NuanceTexte, FntValeurs).Height
        ' The title is centred horizontally and placed half a text height below the top edge.
        MyGr.DrawString(NuanceTexte, FntValeurs, MyBrushText, (sWI / 2) - (W_Text / 2!), (0.5 * H_Text))

        'Si la nuance n'est pas applicale, mise en exergue
        If lNuanceOK = False Then
            DrawWarningNuance(MyGr, sHI, sWI)
        End If

        Fnt.Dispose()
        MyPen.Dispose()
        MyBrush.Dispose()
        FntValeurs.Dispose()
        MyBrushText.Dispose()
    End Sub

    ''' <summary>
    ''' Wraps SentenceNotPossible into centred red lines with 1.25-line spacing and puts the contact
    ''' address as an underlined blue line underneath. It records the address's bounding box in
    ''' xZone/yZone for the mouse handlers.
    ''' </summary>
    Private Sub DrawWarningNuance(ByVal MyGr As Graphics, ByVal sHI As Single, ByVal sWI As Single)
        Dim FntWarning, FntLink As Font
        Dim MaxWidth, MyWidth, WCar, WText, HText, HTotal, X, Y As Single
        Dim TabMots() As String
        Dim NbMots, NbLines, i As Integer
        Dim TextLine As String
        Dim L, NbLignesTotales As Integer
        Dim BrushWarning, BrushLink As SolidBrush
        Dim lContinue As Boolean

        Dim TabSpace() As String = {" "}

        Dim MyStrings As New List(Of String)

        FntWarning = New Font(MyFontNormal.Name, 8.5!, FontStyle.Bold)
        BrushWarning = New SolidBrush(Color.Red)

        FntLink = New Font(MyFontNormal.Name, 8.5!, FontStyle.Underline)
        BrushLink = New SolidBrush(Color.Blue)


        'Traitement du texte 
        MaxWidth = 0.8 * sWI
        MyWidth = MyGr.MeasureString(SentenceNotPossible, FntWarning).Width
        NbLines = Floor(MyWidth / MaxWidth) + 1
        WCar = MyWidth / NbLines

        DecomposeLine(SentenceNotPossible, TabSpace, TabMots, NbMots)


        TextLine = ""
        i = 1
        ' Words are read from index 1. A word is appended to the current line only while the line
        ' plus the next word stays within MaxWidth and the line so far stays within WCar.
        lContinue = i < NbMots

        Do While lContinue

            TextLine = TextLine & TabMots(i) & " "

            lContinue = ((MyGr.MeasureString(TextLine & TabMots(i + 1), FntWarning).Width <= MaxWidth) And (MyGr.MeasureString(TextLine, FntWarning).Width <= WCar))

            If lContinue Then

                'Si il reste de la place, prolongement de la ligne
                i += 1

                'Dernier mot, sortie
                If (i = NbMots) Then
                    lContinue = False
                    TextLine &= TabMots(i)
                    MyStrings.Add(TextLine)
                End If

            Else

                'Impossible à allonger, Affichage du texte
                MyStrings.Add(TextLine)

                'Raz de la ligne, incrémentation du nombre de ligne
                TextLine = ""
                i += 1

                'Cas du dernier mot ajouter sur une ligne vide 
                lContinue = i < NbMots
                If Not lContinue Then
                    MyStrings.Add(TabMots(i))
                End If

            End If

        Loop

        MyStrings(MyStrings.Count - 1) = MyStrings(MyStrings.Count - 1)

        ' One extra line is counted for the contact address, which is drawn after the wrapped
        ' text.
        NbLignesTotales = MyStrings.Count + 1

        HText = MyGr.MeasureString("X", FntWarning).Height

        ' The block height is 1.25 text heights per line plus one more text height, and the block
        ' is centred vertically. Line L starts at the block top plus L × 1.25 × HText.
        HTotal = ((NbLignesTotales * 1.25! + 1!) * HText)
        For L = 0 To MyStrings.Count - 1
            WText = MyGr.MeasureString(MyStrings(L), FntWarning).Width
            X = (sWI - WText) / 2
            Y = (sHI - HTotal) / 2 + L * 1.25! * HText
            MyGr.DrawString(MyStrings(L), FntWarning, BrushWarning, X, Y)
        Next

        'Ajout de la ligne pour contact
        WText = MyGr.MeasureString(AddAT, FntLink).Width
        X = (sWI - WText) / 2
        ' The address takes the last slot of the block, index NbLignesTotales − 1.
        Y = (sHI - HTotal) / 2 + (NbLignesTotales - 1) * 1.25! * HText
        MyGr.DrawString(AddAT, FntLink, BrushLink, X, Y)

        'Enregistrement d ela zone pour le traitement des hyperliens
        xZone.Min = X
        xZone.Max = sWI - X
        yZone.Min = Y
        yZone.Max = Y + HText


        BrushWarning.Dispose()
        FntWarning.Dispose()
        BrushLink.Dispose()
        FntLink.Dispose()
    End Sub


    ''' <summary>
    ''' Draws a vertical marker at the section thickness EpProf up to kFact × FyCalcul and labels
    ''' its value under the axis. It also writes the "t = … - fy = … MPa" caption at (xBoni, zBoni).
    ''' </summary>
    Private Sub DrawEpEtFyCalcul(ByVal MyGr As Graphics, ByVal RcParAff As strAffichage, _
                                 ByVal kFact As Double, ByVal EpPlagesMax As Double, ByVal EpProf As Double, ByVal FyCalcul As Double, _
                                 ByVal xBoni As Double, ByVal zBoni As Double, ByVal MyFont As Font, ByVal lNuanceOK As Boolean)
        Dim PenSpe As Pen
        Dim PenAxes As Pen
        Dim MyText As String
        Dim MyColor As Color

        If lNuanceOK = True Then
            MyColor = Color.DarkOrchid
        Else
            MyColor = ColorNotPossible
        End If

        PenSpe = New Pen(MyColor, 2)
        PenAxes = New Pen(MyColor, 2)
        Dim BrushTexte As New SolidBrush(MyColor)
        ' If the section is thicker than the curve's EpMax, the marker is dashed. A horizontal
        ' dashed line then continues from the curve end at EpMax to EpProf at the same fy height.
        ' The 1.0001 factor keeps a thickness that is equal to EpMax apart from rounding out of
        ' this case.
        If EpProf > EpPlagesMax * 1.0001 Then PenAxes.DashStyle = DashStyle.Dash


        'Dessin 
        MyText = GetStringInUnit(EpProf, Enu_TypeVariable.Dimension, 3, 1, False)
        AddTexte(MyGr, BrushTexte, MyText, MyFont, EpProf, 0, RcParAff, _
                 HorizontalAlignment.Center, VerticalAlignement.Top)

        AddLigne(MyGr, PenAxes, EpProf, 0, EpProf, kFact * FyCalcul, RcParAff)
        If EpProf > EpPlagesMax * 1.0001 Then
            AddLigne(MyGr, PenAxes, EpPlagesMax, kFact * FyCalcul, EpProf, kFact * FyCalcul, RcParAff)
        End If


        'Texte
        MyText = "t = " & GetStringInUnit(EpProf, Enu_TypeVariable.Dimension, 3, 1, True) & _
                 "   -  fy = " & GetStringInUnit(FyCalcul, Enu_TypeVariable.SansDimension, 3, 0, False) & " MPa"
        AddTexte(MyGr, BrushTexte, MyText, MyFont, xBoni, zBoni, RcParAff, _
                 HorizontalAlignment.Center, VerticalAlignement.Bottom)


        PenSpe.Dispose()
        PenAxes.Dispose()
        BrushTexte.Dispose()
    End Sub


    ''' <summary>
    ''' Draws the selected reduction curve as steps. Range i holds Plages(i).Fy from Plages(i).Ep up
    ''' to the next range's Ep, and the last range runs on to EpMax. Plages must be ordered by
    ''' thickness and hold at least one range, since NbPlages is the last index.
    ''' </summary>
    Private Sub DrawReductionCurve(ByVal MyGr As Graphics, ByVal RcParAff As strAffichage, _
                                   ByVal kFact As Double, ByVal lSelect As Boolean, ByVal EpMax As Double, _
                                   ByVal Plages As List(Of strucPlage), ByVal MyColor As Color, _
                                   ByVal iEp As Integer, ByVal lNuanceOK As Boolean)
        Dim PenSpe As Pen
        Dim MyPen As Pen
        Dim MyText As String
        Dim NbPlages As Integer
        Dim i1, i2, i3 As Integer
        Dim MyColorCur As Color

        'Initialisation
        PenSpe = New Pen(MyColor, iEp)

        ' Ranges with Ep 0, 10 and 20, Fy 300, 280 and 260, and EpMax 30 give horizontals 0–10 at
        ' 300, 10–20 at 280 and 20–30 at 260, with steps at 10 and 20. A single range skips the
        ' loop and draws only the final segment.
        NbPlages = Plages.Count - 1

        If lNuanceOK = True Then
            MyPen = New Pen(Color.Black)
            MyColorCur = Color.Black
        Else
            MyPen = New Pen(ColorNotPossible)
            MyColorCur = ColorNotPossible
        End If
        Dim BrushCourbe As New SolidBrush(MyColor)
        Dim BrushEp As New SolidBrush(MyColorCur)

        'Traces des limites
        If lSelect Then

            'Trace horizontale 
            For i1 = 0 To NbPlages - 1
                AddLigne(MyGr, PenSpe, Plages(i1).Ep, kFact * Plages(i1).Fy, _
                         Plages(i1 + 1).Ep, kFact * Plages(i1).Fy, RcParAff)
                AddLigne(MyGr, MyPen, Plages(i1 + 1).Ep, kFact * Plages(i1).Fy, _
                         Plages(i1 + 1).Ep, kFact * Plages(i1 + 1).Fy, RcParAff)
            Next

            AddLigne(MyGr, PenSpe, Plages(NbPlages).Ep, kFact * Plages(NbPlages).Fy, _
                         EpMax, kFact * Plages(NbPlages).Fy, RcParAff)

            'Trace verticale 
            For i1 = 0 To NbPlages
                ' Vertical guides run from the axis up to each range start and to EpMax, and each
                ' thickness value is written at the foot of its guide.
                AddLigne(MyGr, MyPen, Plages(i1).Ep, 0, Plages(i1).Ep, kFact * Plages(i1).Fy, RcParAff)
            Next

            AddLigne(MyGr, MyPen, EpMax, 0, EpMax, kFact * Plages(NbPlages).Fy, RcParAff)


        End If

        'Ajout des infos Fy et Ep
        If lSelect Then

            'Trace des Fy
            For i2 = 0 To NbPlages - 1
                ' Each Fy value is placed at the middle of its range and hangs just below the
                ' horizontal segment because of the Top alignment.
                MyText = GetStringInUnit(Plages(i2).Fy, Enu_TypeVariable.Pression, 3, 0, False)
                AddTexte(MyGr, BrushCourbe, MyText, MyFontCotation, (Plages(i2).Ep + Plages(i2 + 1).Ep) / 2, kFact * Plages(i2).Fy, RcParAff, _
                         HorizontalAlignment.Center, VerticalAlignement.Top)
            Next
            MyText = GetStringInUnit(Plages(NbPlages).Fy, Enu_TypeVariable.Pression, 3, 0, False)
            AddTexte(MyGr, BrushCourbe, MyText, MyFontCotation, (EpMax + Plages(NbPlages).Ep) / 2, kFact * Plages(NbPlages).Fy, RcParAff, _
                         HorizontalAlignment.Center, VerticalAlignement.Top)


            'Trace des Ep
            For i3 = 0 To NbPlages
                MyText = GetStringInUnit(Plages(i3).Ep, Enu_TypeVariable.Dimension, 3, 0, False)
                AddTexte(MyGr, BrushEp, MyText, MyFontCotation, Plages(i3).Ep, 0, RcParAff, _
                         HorizontalAlignment.Left, VerticalAlignement.Bottom)
            Next
            MyText = GetStringInUnit(EpMax, Enu_TypeVariable.Dimension, 3, 0, False)
            AddTexte(MyGr, BrushEp, MyText, MyFontCotation, EpMax, 0, RcParAff, _
                         HorizontalAlignment.Left, VerticalAlignement.Bottom)
        End If

        BrushCourbe.Dispose()
        BrushEp.Dispose()
        PenSpe.Dispose()
        MyPen.Dispose()
    End Sub


    ''' <summary>
    ''' Computes the bounding values over every quality and reduction curve of one grade: the
    ''' smallest first-range thickness, the largest EpMax, and the largest Fu or Fy depending on
    ''' Variable. It returns zeros if the grade has no curves.
    ''' </summary>
    Private Sub ExtraitValeursEnveloppeAciers(ByVal Nuance As String, ByVal Variable As EnuDrawProperty, _
                                              ByRef EpMin As Double, ByRef EpMax As Double, ByRef VMax As Double)


        Dim MyQual As KeyValuePair(Of String, strucQualite)
        Dim MyReduc As KeyValuePair(Of String, strucReduction)
        Dim MyPlagesMax As strucPlage
        Dim lPremier As Boolean = True

        EpMin = 0
        EpMax = 0
        VMax = 0

        'Recherche des valeurs de minimales et maximales pour le cadrage
        With SteelBase.Grades(Nuance)

            For Each MyQual In .Qualites

                With MyQual.Value

                    For Each MyReduc In .ReductionCurv

                        'Récupération des valeurs de minimales et maximales pour le cadrage
                        If lPremier Then
                            EpMin = MyReduc.Value.Plages(0).Ep
                            lPremier = False
                        Else
                            EpMin = Min(EpMin, MyReduc.Value.Plages(0).Ep)
                        End If


                        EpMax = Max(EpMax, MyReduc.Value.EpMax)

                        'Recherche des valeurs maximales en fonction de la variable d'affichage
                        For Each MyPlagesMax In MyReduc.Value.Plages
                            Select Case Variable
                                Case EnuDrawProperty.Fu
                                    VMax = Max(VMax, MyPlagesMax.Fu)
                                Case EnuDrawProperty.Fy
                                    VMax = Max(VMax, MyPlagesMax.Fy)
                            End Select
                        Next

                    Next

                End With

            Next

        End With
    End Sub

    Private Sub img_ReductionCurve_MouseMove(sender As Object, e As MouseEventArgs) _
        Handles img_ReductionCurve.MouseMove

        ' The link exists only while the warning is shown, so when the grade is possible the
        ' cursor is left alone.
        If lNuancePossible = True Then Exit Sub
        With e
            ' The hit test uses the box recorded by the last DrawWarningNuance call, in
            ' picture-box client pixels.
            lMouseOnLink = (.X >= xZone.Min) And (.X <= xZone.Max) _
                       And (.Y >= yZone.Min) And (.Y <= yZone.Max)
        End With

        If lMouseOnLink Then
            img_ReductionCurve.Cursor = Cursors.Hand
        Else
            img_ReductionCurve.Cursor = Cursors.Default
        End If

    End Sub

    Private Sub img_ReductionCurve_MouseClick(sender As Object, e As MouseEventArgs) _
        Handles img_ReductionCurve.MouseClick
        If lNuancePossible = True Then Exit Sub
        If lMouseOnLink Then
            ' Process.Start with a mailto: URI hands the address, subject and body to the system's
            ' default mail handler.
            Process.Start("mailto:" & AddAT & "?Subject=Grades S235/S275 in ACB+&Body=ACB+")
            Exit Sub
        End If

    End Sub


    Private Sub cmd_Precedent_Click(sender As Object, e As EventArgs) Handles cmd_Precedent.Click
        Dim lNewPrincipale As Boolean
        Dim PrevHt As Double

        ' Leaving is refused if ValideSaisie fails, so the form stays open.
        If ValideSaisie() = False Then Exit Sub

        'Stockage de la hauteur précédent
        PrevHt = tabPoutres(iPoutreEnCours).SectionSup.Ht

        'Sauvegarde des données
        TransfertSaisie(lNewPrincipale)

        'Traitement de la poutre
        If lNewPrincipale = True Then
            tabPoutres(iPoutreEnCours).AdaptePoutreForNewSection(PrevHt)
        End If

        TraitementPoutresCourbes(tabPoutres(iPoutreEnCours))


        'Retour à l'écran de Choix 
        If lWizard = True Then
            iComWnd = Enu_Fenetre.Implantation
        Else
            iComWnd = Enu_Fenetre.Nulle
        End If

        'Mémorise la feuille
        LastIndexWindow.CrossSection = TabChord.SelectedIndex
        Me.Close()

    End Sub

    ''' <summary>
    ''' Cancel skips validation and TransfertSaisie and only signals Annuler, though the tab index
    ''' is still remembered.
    ''' </summary>
    Private Sub cmd_Annuler_Click(sender As Object, e As EventArgs) Handles cmd_Annuler.Click
        iComWnd = Enu_Fenetre.Annuler
        LastIndexWindow.CrossSection = TabChord.SelectedIndex
        Me.Close()

    End Sub


End Class
