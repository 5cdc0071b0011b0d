Option Explicit On
''' <summary>
''' Edits the rib width of the current beam's section and, for a stud section, the stud diameter,
''' edge distance and spacing. Load calls GestionLangue and then InitialisationFenetre. OK or
''' Previous sets iComWnd, then SaisieValide checks the boxes and TransfertDonnees writes them to
''' OBJPieu.
''' </summary>
Public Class Frm_Pieu

    Dim Bloc As New Dictionary(Of String, String)
    ''' <summary>
    ''' OBJPieu is late bound, either a Cls_BeamSectionList or the Avant_Pieu of a
    ''' Cls_BeamSectionCollection, and all its members are reached by name at run time.
    ''' </summary>
    Dim OBJPieu, Mode As Object
    ''' <summary>
    ''' True in stud mode; it gates loading, validating and storing the stud boxes.
    ''' </summary>
    Dim lPieu As Boolean

    Private Enum Enu_Mode
        Nervure
        Pieu
    End Enum

    Private Sub Frm_Pieu_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        GestionLangue()
        InitialisationFenetre()
    End Sub
    Private Sub GestionLangue()

        Dim MyCollec As New cls_LinesOfFile(FileACB.Langue, "#FRMPIEU")
        MyCollec.CreationBloc(Bloc)
        ' Bloc.Item throws on a missing key; the captions after it then keep their designer text.
        Try
            Me.Text = Bloc.Item("TITLE")
            cmd_Precedent.Text = "< " & Bloc.Item("PREVIOUS")
            cmd_OK.Text = Bloc.Item("OK")
            cmd_Annuler.Text = Bloc.Item("CANCEL")
            grp_Nervure.Text = Bloc.Item("GRPWEB")
            grp_Pieu.Text = Bloc.Item("GRPSTUD")

            etq_LargNervure.Text = Bloc.Item("WEBWIDTH")
            etq_DiamPieu.Text = Bloc.Item("STUDDIAM")
            etq_DistBord.Text = Bloc.Item("STUDOFFS")
            etq_Entraxe.Text = Bloc.Item("STUDENTRAXE")


        Catch ex As Exception
            GestionErreursACB(Name, "GestionLangue", "Probleme dans la lecture des champs langue")
        End Try

    End Sub
    Private Sub InitialisationFenetre()
        Dim Txt1 As String

        Me.Icon = Frm_LorlaZo.Icon
        Me.HelpProvider1.HelpNamespace = FileACB.Help

        ' Composee and every type other than Piece_Bois take Avant_Pieu of the section collection.
        Select Case tabProfils(tabPoutres(iPoutreEnCours).Section).Type
            Case Cls_Beam.Enu_TypeProfil.Composee
                OBJPieu = CType(tabProfils(tabPoutres(iPoutreEnCours).Section), Cls_BeamSectionCollection).Avant_Pieu
            Case Cls_Beam.Enu_TypeProfil.Piece_Bois
                OBJPieu = CType(tabProfils(tabPoutres(iPoutreEnCours).Section), Cls_BeamSectionList)
            Case Else
                OBJPieu = CType(tabProfils(tabPoutres(iPoutreEnCours).Section), Cls_BeamSectionCollection).Avant_Pieu
        End Select
        Txt1 = OBJPieu.Libelle

        ' A label ending in "pva", in any letter case, selects stud mode; any other ending selects
        ' rib mode.
        Select Case LCase(Strings.Right(Txt1, 3))
            Case "pva" 'P.V.A.
                ' The picture is chosen by resource name, with UnitUS appended to the prefix.
                img_Pieu.Image = CType(My.Resources.ResourceManager.GetObject("PV" & UnitUS), Image)

                ' Drops the first 4 characters, turns "_" into "." and spaces the "x":
                ' "ABCD12_5x100" shows as "12.5 x 100".
                Txt1 = Replace(Strings.Right(Txt1, Len(Txt1) - 4), "_", ".")
                etq_DimensionsImage.Text = Replace(Txt1, "x", " x ")

                Mode = Enu_Mode.Pieu
                grp_Pieu.Visible = True
                grp_Nervure.Visible = False
                lPieu = True
                ' Both modes move the rib group to 133, directly under the picture.
                grp_Nervure.Top = 133
            Case Else
                img_Pieu.Image = CType(My.Resources.ResourceManager.GetObject("IPE" & UnitUS), Image)

                Txt1 = Replace(Strings.Right(Txt1, Len(Txt1) - 4), "_", ".")
                etq_DimensionsImage.Text = Replace(Txt1, "x", " x ")

                Mode = Enu_Mode.Nervure
                grp_Pieu.Visible = False
                grp_Nervure.Visible = True
                lPieu = False
                grp_Nervure.Top = 133
        End Select

        etq_UnitDistBord.Text = tabUnitLongueur(indUnitDimensions)
        etq_UnitDiamPieu.Text = tabUnitLongueur(indUnitDimensions)
        etq_UnitEntraxe.Text = tabUnitLongueur(indUnitDimensions)
        etq_UnitLargNervure.Text = tabUnitLongueur(indUnitDimensions)

        ' The rib width is always loaded; the stud values only in stud mode.
        txt_LargNervure.Text = GetStringInUnit(OBJPieu.LameNervure, enu_TypeVariable.Dimension, 3, 3, False)
        If lPieu Then
            txt_DistBord.Text = GetStringInUnit(OBJPieu.ExtrapieuH, enu_TypeVariable.Dimension, 3, 3, False)
            txt_DiamPieu.Text = GetStringInUnit(OBJPieu.DiamWebOpening(0), enu_TypeVariable.Dimension, 3, 3, False)
            txt_Entraxe.Text = GetStringInUnit(OBJPieu.ExtrapieuV, enu_TypeVariable.Dimension, 3, 3, False)
        End If

        PreparationErrorProviders()

    End Sub

    ''' <summary>
    ''' Shared by OK and Previous: iComWnd is set first (Nulle or Isolation), and the form closes
    ''' only if validation passes.
    ''' </summary>
    Private Sub cmd_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_OK.Click, cmd_Precedent.Click

        Select Case CType(sender, Button).Name
            Case Me.cmd_OK.Name
                iComWnd = Enu_Fenetre.Nulle
            Case Me.cmd_Precedent.Name
                iComWnd = Enu_Fenetre.Isolation
        End Select

        If SaisieValide() Then
            TransfertDonnees()
            Me.Close()
        End If

    End Sub

    ''' <summary>
    ''' The result is built in the function name. Each failed box appends a line to Message, and all
    ''' lines are shown in one warning.
    ''' </summary>
    Private Function SaisieValide() As Boolean
        Dim lOK, lMarge, lEntraxe, lDiam As Boolean
        Dim Message As String = ""
        Dim tab As String = vbCr & "   - "
        Dim Marge, Entraxe, Diam As Double
        Dim minimum, maximum As Double

        SaisieValide = True

        GestionErreurTextBox(Me.txt_LargNervure, Err_LargNervure, OBJPieu.LStud, False, minimum, maximum, kUnitLongueur(indUnitDimensions), _
                             lOK, "", BlocMessage("ERRVALEUR"), _
                             BlocMessage("ERRVALNUM"), BlocMessage("ERRVALHLIM"), _
                             tabUnitLongueur(indUnitDimensions))
        If Not lOK Then
            Message = Message & tab & bloc("MSGLARGNERV")
        End If
        SaisieValide = SaisieValide And lOK

        If lPieu Then
            minimum = 0
            GestionErreurTextBox(txt_DistBord, Err_DistBord, minimum, False, maximum, False, kUnitLongueur(indUnitDimensions), _
                                 lMarge, "e", BlocMessage("ERRVALEUR"), _
                                 BlocMessage("ERRVALNUM"), BlocMessage("ERRVALHLIM"), _
                                 tabUnitLongueur(indUnitDimensions), Marge)
            SaisieValide = SaisieValide And lMarge
            If Not lMarge Then
                Message = Message & tab & bloc("MSGSTUDOFFS")
            End If

            ' Spacing and diameter share one minimum, the larger of the rib width and diameter
            ' texts in display units converted by the unit factor: 10 and 19 give 19 times that
            ' factor. A text that is not a number counts as 0.
            minimum = Math.Max(ValeurOuZero(txt_LargNervure.Text), ValeurOuZero(txt_DiamPieu.Text)) * kUnitLongueur(indUnitDimensions)
            GestionErreurTextBox(txt_Entraxe, Err_Entraxe, minimum, False, 0.0, False, kUnitLongueur(indUnitDimensions), _
                                 lEntraxe, "entraxe", BlocMessage("ERRVALEUR"), _
                                 BlocMessage("ERRVALNUM"), BlocMessage("ERRVALHLIM"), _
                                 tabUnitLongueur(indUnitDimensions), Entraxe)
            SaisieValide = SaisieValide And lEntraxe
            If Not lEntraxe Then
                ' The message shows the rib width as typed.
                Message = Message & tab & RemplaceDollar(bloc("MSGSTUDSPACING"), txt_LargNervure.Text)
            End If

            GestionErreurTextBox(txt_DiamPieu, Err_DiamPieu, minimum, False, 0.0, False, kUnitLongueur(indUnitDimensions), _
                                 lDiam, "d", BlocMessage("ERRVALEUR"), _
                                 BlocMessage("ERRVALNUM"), BlocMessage("ERRVALHLIM"), _
                                 tabUnitLongueur(indUnitDimensions), Diam)
            SaisieValide = SaisieValide And lDiam
            If Not lDiam Then
                Message = Message & tab & bloc("MSGSTUDWIDTH")
            End If
        End If

        If Not SaisieValide Then
            UserWarning(BlocMessage("ERREURSAISIE") & " :" & vbCr + Message)
        End If

    End Function

    Private Function ValeurOuZero(ByVal Texte As String) As Double
        If IsNumeric(Texte) Then
            Return CDbl(Texte)
        End If
        Return 0
    End Function

    ''' <summary>
    ''' Writes only values that differ from OBJPieu and marks it unsaved for each change; the stud
    ''' values are written only in stud mode.
    ''' </summary>
    Private Sub TransfertDonnees()
        Dim valeur As Double

        valeur = TraiteReal(Me.txt_LargNervure.Text) * kUnitLongueur(indUnitDimensions)
        If valeur <> OBJPieu.LameNervure Then
            OBJPieu.DonneesSauvees = False
            OBJPieu.LameNervure = valeur
        End If

        If lPieu Then
            valeur = TraiteReal(Me.txt_DistBord.Text) * kUnitLongueur(indUnitDimensions)
            If valeur <> OBJPieu.ExtrapieuH Then
                OBJPieu.DonneesSauvees = False

                OBJPieu.ExtrapieuH = valeur
            End If

            valeur = TraiteReal(Me.txt_DiamPieu.Text) * kUnitLongueur(indUnitDimensions)
            If valeur <> OBJPieu.DiamWebOpening(0) Then
                OBJPieu.DonneesSauvees = False

                OBJPieu.DiamWebOpening(0) = valeur
            End If

            valeur = TraiteReal(Me.txt_Entraxe.Text) * kUnitLongueur(indUnitDimensions)
            If valeur <> OBJPieu.ExtrapieuV Then
                OBJPieu.DonneesSauvees = False
                OBJPieu.ExtrapieuV = valeur
            End If
        End If

    End Sub

    ''' <summary>
    ''' Error icons sit right of each box with 2 px padding and never blink, before the shared
    ''' PrepareErreurTextBox setup.
    ''' </summary>
    Private Sub PreparationErrorProviders()

        Me.Err_LargNervure.SetIconAlignment(Me.txt_LargNervure, ErrorIconAlignment.MiddleRight)
        Me.Err_LargNervure.SetIconPadding(Me.txt_LargNervure, 2)
        Me.Err_LargNervure.BlinkStyle = ErrorBlinkStyle.NeverBlink

        Me.Err_DistBord.SetIconAlignment(Me.txt_DistBord, ErrorIconAlignment.MiddleRight)
        Me.Err_DistBord.SetIconPadding(Me.txt_DistBord, 2)
        Me.Err_DistBord.BlinkStyle = ErrorBlinkStyle.NeverBlink

        Me.Err_DiamPieu.SetIconAlignment(Me.txt_DiamPieu, ErrorIconAlignment.MiddleRight)
        Me.Err_DiamPieu.SetIconPadding(Me.txt_DiamPieu, 2)
        Me.Err_DiamPieu.BlinkStyle = ErrorBlinkStyle.NeverBlink

        Me.Err_Entraxe.SetIconAlignment(Me.txt_Entraxe, ErrorIconAlignment.MiddleRight)
        Me.Err_Entraxe.SetIconPadding(Me.txt_Entraxe, 2)
        Me.Err_Entraxe.BlinkStyle = ErrorBlinkStyle.NeverBlink

        PrepareErreurTextBox(Err_LargNervure, txt_LargNervure, False)
        PrepareErreurTextBox(Err_DistBord, txt_DistBord, False)
        PrepareErreurTextBox(Err_DiamPieu, txt_DiamPieu, False)
        PrepareErreurTextBox(Err_Entraxe, txt_Entraxe, False)

    End Sub
End Class
