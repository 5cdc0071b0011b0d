Option Explicit On

Imports VB = Microsoft.VisualBasic
''' <summary>
''' Lets the user edit the LWO limits held on Frm_OptionsCAL. Load fills the text boxes from the
''' LocalLWO_ values while lBuild is set. After that, every edit is range-checked in
''' LocalTextChanged and written back only when it passes.
''' </summary>
Public Class Frm_OptionsCAL_ScopeLWO1

    ''' <summary>
    ''' True only while Load fills the controls. The change handlers exit at once in that state, so
    ''' setting Text during initialisation never re-validates or writes values back.
    ''' </summary>
    Private lBuild As Boolean

    ''' <summary>
    ''' Key that selects this page's text block from Frm_OptionsCAL.BlocLangues; GestionLangue then
    ''' reads individual entries from that block by key.
    ''' </summary>
    Private Const BALISE As String = "OPTCALSCOPELWO"

    Private strErrValMin As String

#Region "Gestion Géométrique"
    Private Sub Frm_OptionsCAL_Cutting_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The order matters: lBuild must be raised before InitialiseFenetre assigns Text and
        ' Checked, and lowered after it, or every assignment would fire LocalTextChanged and
        ' chk_ApplySpacings_CheckedChanged.
        lBuild = True
        GestionLangue(Frm_OptionsCAL.BlocLangues(BALISE))
        InitialiseFenetre()
        lBuild = False
    End Sub

    ''' <summary>
    ''' Lengths are formatted as Enu_TypeVariable.Dimension and ratios as SansDimension. This
    ''' matches LocalTextChanged, which converts only the four length boxes through kUnitLongueur.
    ''' </summary>
    Private Sub InitialiseFenetre()

        ' Panels
        Frm_OptionsCAL.PositionnePanelFille(Panel1)


        ' Icones
        img_Expert.Visible = InfoACB.lExpert

        img_Expert.BringToFront()

        ' Bouton d'initialisation
        cmd_RetablirDefaut.Visible = InfoACB.lExpert

        ' Unites
        etq_UnitMinSpacingConges.Text = tabUnitLongueur(indUnitDimensions)
        ' The length boxes are labelled with the current length unit, because LocalTextChanged
        ' reads their entries in that unit; the ratio boxes keep their fixed "x Ht" captions.
        etq_UnitMinSpacingFlange.Text = tabUnitLongueur(indUnitDimensions)

        etq_UnitWidthOfPosts.Text = tabUnitLongueur(indUnitDimensions)
        etq_UnitWidthOfEndPosts.Text = tabUnitLongueur(indUnitDimensions)

        'Valeurs
        txt_DiametreSurHauteurMaxi.Text = GetStringNoUnit(Frm_OptionsCAL.LocalLWO_RatioMaxAsurHCirculaire, Enu_TypeVariable.SansDimension)
        txt_MinSpacingFlange.Text = GetStringNoUnit(Frm_OptionsCAL.LocalLWO_DistanceSemelleMin, Enu_TypeVariable.Dimension)
        txt_MinSpacingConges.Text = GetStringNoUnit(Frm_OptionsCAL.LocalLWO_DistanceCongesMin, Enu_TypeVariable.Dimension)
        txt_HauteurMax.Text = GetStringNoUnit(Frm_OptionsCAL.LocalLWO_RatioMaxAsurHRectangulaire, Enu_TypeVariable.SansDimension)

        txt_MaxLengthSteel.Text = GetStringNoUnit(Frm_OptionsCAL.LocalLWO_AspectRatioMaxRectAcier, Enu_TypeVariable.SansDimension)
        txt_MaxLengthComp.Text = GetStringNoUnit(Frm_OptionsCAL.LocalLWO_AspectRatioMaxRectMixte, Enu_TypeVariable.SansDimension)

        txt_MaxLengthSteelRaidie.Text = GetStringNoUnit(Frm_OptionsCAL.LocalLWO_AspectRatioMaxRectAcierRaidie, Enu_TypeVariable.SansDimension)
        txt_MaxLengthCompRaidie.Text = GetStringNoUnit(Frm_OptionsCAL.LocalLWO_AspectRatioMaxRectMixteRaidie, Enu_TypeVariable.SansDimension)

        txt_MinHeightChord.Text = GetStringNoUnit(Frm_OptionsCAL.LocalLWO_RatioHTeSurARectMin, Enu_TypeVariable.SansDimension)
        txt_MinHeightChordRaidieAcier.Text = GetStringNoUnit(Frm_OptionsCAL.LocalLWO_RatioHTeSurARectMinRaidieAcier, Enu_TypeVariable.SansDimension)
        txt_MinHeightChordRaidieMixte.Text = GetStringNoUnit(Frm_OptionsCAL.LocalLWO_RatioHTeSurARectMinRaidieMixte, Enu_TypeVariable.SansDimension)

        ' Assigned while lBuild is still True, so chk_ApplySpacings_CheckedChanged returns without
        ' writing the same value back.
        chk_ApplySpacings.Checked = Frm_OptionsCAL.LocalLWO_lAlsoApplyRect

        txt_WidthOfPosts.Text = GetStringNoUnit(Frm_OptionsCAL.LocalLWO_LargeurMontantMin, Enu_TypeVariable.Dimension)
        txt_WidthOfEndPosts.Text = GetStringNoUnit(Frm_OptionsCAL.LocalLWO_LargeurEndMontantMin, Enu_TypeVariable.Dimension)

        ' For non-expert users the flange spacing box gets the ColorFixe background.
        If Not InfoACB.lExpert Then
            txt_MinSpacingFlange.BackColor = ColorFixe.Couleur
        End If
    End Sub
#End Region

#Region "Gestion Langue"
    ''' <summary>
    ''' Each lookup throws if its key is absent from MyBloc. Labels assigned before the failing key
    ''' keep their new text, and the rest keep their designer captions; the error is then reported
    ''' once.
    ''' </summary>
    Private Sub GestionLangue(ByVal MyBloc As Dictionary(Of String, String))
        Try

            etq_LimitsCirculaire.Text = MyBloc("GRPLIMCIRC")
            etq_DiametreMax.Text = MyBloc("MAXDIAM")
            etq_MinSpacingFlange.Text = MyBloc("MINSPACFLANGE")
            etq_MinSpacingConges.Text = MyBloc("MINSPACCONGES")

            etq_LimitsRectangular.Text = MyBloc("GRPLIMRECT")
            etq_HauteurMax.Text = MyBloc("MAXHEIGHT")
            etq_MaxLengthSteel.Text = MyBloc("MAXLENGTHSTEEL")
            etq_MaxLengthComp.Text = MyBloc("MAXLENGTHCOMP")
            etq_MinHeightChord.Text = MyBloc("MINHEIGHTCHORD")
            chk_ApplySpacings.Text = MyBloc("ALSOAPPLYMINSP")

            etq_LimitsPosts.Text = MyBloc("GRPLIMPOSTS")
            etq_WidthOfPosts.Text = MyBloc("MINPOSTWIDTH")
            etq_WidthOfEndPosts.Text = MyBloc("MINENDPOSTWIDTH")

            cmd_RetablirDefaut.Text = MyBloc("RETABLIR")

            etq_MaxLenghtToHeightRatio.Text = MyBloc("MAXLHRATIO")
            etq_SteelB.Text = MyBloc("STEELB")
            etq_CompositeB.Text = MyBloc("COMPOSITEB")
            etq_UnstiffenedOp.Text = MyBloc("UNSTIFFOP")
            etq_StiffenedOp.Text = MyBloc("STIFFOP")
            ' Reads the same UNSTIFFOP entry as etq_UnstiffenedOp, so both labels show identical
            ' text.
            etq_UnstiffOp.Text = MyBloc("UNSTIFFOP")
            etq_StiffOpSteel.Text = MyBloc("STIFFOPSB")
            etq_StiffOpMixte.Text = MyBloc("STIFFOPCB")

        Catch ex As Exception
            GestionErreursACB(Me.Name, "GestionLangue", "Probleme dans la lecture des champs langue")
        End Try

    End Sub

    Private Sub MAJLangueFenetre()
        Dim MyBloc As Dictionary(Of String, String) = Frm_OptionsCAL.BlocLangues(BALISE)
        GestionLangue(MyBloc)

    End Sub

#End Region

    ''' <summary>
    ''' One handler serves all thirteen boxes. The first Select picks the allowed range from the
    ''' sender's name, ValideSaisieTextBox parses and checks the entry, and the second Select stores
    ''' the parsed Valeur in the matching LocalLWO_ field.
    ''' </summary>
    Private Sub LocalTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
    txt_DiametreSurHauteurMaxi.TextChanged, txt_MinSpacingFlange.TextChanged, txt_MinSpacingConges.TextChanged, _
    txt_HauteurMax.TextChanged, txt_WidthOfPosts.TextChanged, txt_WidthOfEndPosts.TextChanged, _
      txt_MaxLengthSteel.TextChanged, txt_MaxLengthComp.TextChanged, txt_MaxLengthSteelRaidie.TextChanged, txt_MaxLengthCompRaidie.TextChanged, _
    txt_MinHeightChord.TextChanged, txt_MinHeightChordRaidieAcier.TextChanged, txt_MinHeightChordRaidieMixte.TextChanged

        If lBuild Then Exit Sub
        Dim MyName As String
        Dim Valeur As Double
        Dim MyValMin As Double
        Dim MyValMax As Double


        ' sender is typed Object, so Name is resolved late-bound; both Select blocks compare it
        ' with the designer names of the boxes.
        MyName = sender.name


        Select Case MyName

            ' Scope circulaire

            ' Ratio max diamètre sur hauteur intérieure
            Case txt_DiametreSurHauteurMaxi.Name, txt_HauteurMax.Name
                ' Entrer la valeur min en dure, elle ne devrait jamais changer
                MyValMin = 0
                ' Ratio limits for circular and rectangular openings, with no unit and no
                ' conversion.
                MyValMax = 1

                ' Valeurs max sans unité
            Case txt_MaxLengthSteel.Name, txt_MaxLengthComp.Name, _
                txt_MaxLengthSteelRaidie.Name, txt_MaxLengthCompRaidie.Name
                ' The four aspect-ratio boxes share the range 1 to 10.
                MyValMin = 1
                MyValMax = 10

                ' Spacing
            Case txt_MinSpacingConges.Name, _
                    txt_MinSpacingFlange.Name
                ' The limits are written in the stored length unit and divided by kUnitLongueur to
                ' get display units. With a factor of 0.001, the max becomes 0.25 / 0.001 = 250;
                ' an entry of 100 passes and is stored as 100 × 0.001 = 0.1.
                MyValMin = 0 / kUnitLongueur(indUnitDimensions)
                MyValMax = 0.25 / kUnitLongueur(indUnitDimensions)

            Case txt_WidthOfPosts.Name, _
                    txt_WidthOfEndPosts.Name
                ' Post widths have a non-zero floor of 0.05 stored units, converted the same way
                ' as the spacings.
                MyValMin = 0.05 / kUnitLongueur(indUnitDimensions)
                MyValMax = 0.25 / kUnitLongueur(indUnitDimensions)


                ' Rapport Hauteur sans unite
            Case txt_MinHeightChord.Name, txt_MinHeightChordRaidieAcier.Name, _
               txt_MinHeightChordRaidieMixte.Name
                ' The three chord-height boxes share the range 1 to 20, with no unit.
                MyValMin = 1
                MyValMax = 20


            ' Any other sender would leave both limits at 0.
            Case Else
        End Select

        ' ValideSaisieTextBox returns True when the entry fails. Only the colour changes then, so
        ' the LocalLWO_ field keeps its last valid value until a passing entry arrives.
        If ValideSaisieTextBox(sender, True, MyValMin, True, MyValMax, Valeur) Then
            sender.ForeColor = ColorError.Couleur
        Else

            sender.ForeColor = ColorOK.Couleur
            Select Case MyName
                Case txt_DiametreSurHauteurMaxi.Name
                    Frm_OptionsCAL.LocalLWO_RatioMaxAsurHCirculaire = Valeur
                Case txt_HauteurMax.Name
                    Frm_OptionsCAL.LocalLWO_RatioMaxAsurHRectangulaire = Valeur
                Case txt_MaxLengthSteel.Name
                    Frm_OptionsCAL.LocalLWO_AspectRatioMaxRectAcier = Valeur
                Case txt_MaxLengthComp.Name
                    Frm_OptionsCAL.LocalLWO_AspectRatioMaxRectMixte = Valeur
                Case txt_MaxLengthSteelRaidie.Name
                    Frm_OptionsCAL.LocalLWO_AspectRatioMaxRectAcierRaidie = Valeur
                Case txt_MaxLengthCompRaidie.Name
                    Frm_OptionsCAL.LocalLWO_AspectRatioMaxRectMixteRaidie = Valeur
                    ' Scope Circulaire
                Case txt_MinSpacingFlange.Name
                    ' Multiplying by kUnitLongueur undoes the division used for the limits, so
                    ' length fields are always stored in the same unit whatever the display unit.
                    Frm_OptionsCAL.LocalLWO_DistanceSemelleMin = Valeur * kUnitLongueur(indUnitDimensions)
                Case txt_MinSpacingConges.Name
                    Frm_OptionsCAL.LocalLWO_DistanceCongesMin = Valeur * kUnitLongueur(indUnitDimensions)
                Case txt_WidthOfPosts.Name
                    Frm_OptionsCAL.LocalLWO_LargeurMontantMin = Valeur * kUnitLongueur(indUnitDimensions)
                Case txt_WidthOfEndPosts.Name
                    Frm_OptionsCAL.LocalLWO_LargeurEndMontantMin = Valeur * kUnitLongueur(indUnitDimensions)

                Case txt_MinHeightChord.Name
                    Frm_OptionsCAL.LocalLWO_RatioHTeSurARectMin = Valeur
                Case txt_MinHeightChordRaidieAcier.Name
                    Frm_OptionsCAL.LocalLWO_RatioHTeSurARectMinRaidieAcier = Valeur
                Case txt_MinHeightChordRaidieMixte.Name
                    Frm_OptionsCAL.LocalLWO_RatioHTeSurARectMinRaidieMixte = Valeur

                Case Else
            End Select

        End If


    End Sub


    Private Sub chk_ApplySpacings_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_ApplySpacings.CheckedChanged
        ' The checkbox state is copied straight through, with no range check.
        If lBuild Then Exit Sub
        ' Appliquer les contraites en non rectangulaire
        Frm_OptionsCAL.LocalLWO_lAlsoApplyRect = chk_ApplySpacings.Checked

    End Sub
    ''' <summary>
    ''' Paints the numbered reference marks. Controls are paired so that a mark beside a row label
    ''' shows the same number as the mark beside its column or box: Renvoi1/3 show 1, Renvoi2/4 show
    ''' 2, and H1, H2 and H3 with their B twins show 3, 4 and 5.
    ''' </summary>
    Private Sub SymbolRenvoi_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles _
    img_SymbolRenvoi2.Paint, img_SymbolRenvoi3.Paint, img_SymbolRenvoi4.Paint, img_SymbolRenvoi1.Paint, _
    img_SymbolH1.Paint, img_SymbolH2.Paint, img_SymbolH3.Paint, img_SymbolH1B.Paint, img_SymbolH2B.Paint, img_SymbolH3B.Paint
        Dim MyName As String
        Dim strTexte As String = ""
        MyName = CStr(sender.name)
        Select Case MyName
            Case img_SymbolRenvoi1.Name, img_SymbolRenvoi3.Name
                strTexte = "1"
            Case img_SymbolRenvoi2.Name, img_SymbolRenvoi4.Name
                strTexte = "2"
            Case img_SymbolH1.Name, img_SymbolH1B.Name
                strTexte = "3"
            Case img_SymbolH2.Name, img_SymbolH2B.Name
                strTexte = "4"
            Case img_SymbolH3.Name, img_SymbolH3B.Name
                strTexte = "5"
            Case Else
        End Select
        ' The control's own client size is passed in, so the mark centres in the 28×18 boxes and
        ' in the 55×18 column marks alike.
        DrawSymbolRenvoi(e.Graphics, CSng(sender.clientrectangle.width), CSng(sender.clientrectangle.height), strTexte)
    End Sub


#Region "Dessins"

    Private Sub DrawSymbolRenvoi(ByVal MyGr As Graphics, ByVal sWI As Single, ByVal sHI As Single, ByVal Symbol As String)
        Dim MySolidBrush As New System.Drawing.SolidBrush(BlueAM)
        Dim MyPen As New System.Drawing.Pen(BlueAM)
        ' The font size follows txt_HauteurMax, so the marks scale with the text boxes beside
        ' them.
        Dim MyFont As New Font(MyFontNormal.Name, txt_HauteurMax.Font.Size, FontStyle.Bold)

        Dim MySize As SizeF
        MySize = MyGr.MeasureString(Symbol, MyFont)

        Dim MyHeight As Single
        Dim MyWidth As Single
        ' The offsets centre the measured text: half the free width and half the free height on
        ' each side.
        MyWidth = sWI / 2 - MySize.Width / 2
        MyHeight = sHI / 2 - MySize.Height / 2


        Dim R As Single
        ' The radius is half the larger text dimension plus 5%. Text measuring 10×14 gives R = 7 ×
        ' 1.05 = 7.35, a circle 14.7 wide centred on the control.
        R = CSng(Math.Max(MySize.Width, MySize.Height) / 2 * 1.05)

        MyGr.DrawString(Symbol, MyFont, MySolidBrush, MyWidth, MyHeight) 'Trace le Texte sous forme graphique
        MyGr.DrawEllipse(MyPen, CSng(sWI / 2 - R), CSng(sHI / 2 - R), 2 * R, 2 * R)
        MySolidBrush.Dispose()
        MyPen.Dispose()
        MyFont.Dispose()
    End Sub
#End Region

End Class
