''' <summary>
''' Exports the current beam, tabPoutres(iPoutreEnCours), after the user picks a format and, for
''' some beam types, a camber. On Load, GestionLangues fills the captions, the step messages and
''' strRevit/strIFC from the language block. InitialiseFenetre then builds the format list, shows or
''' hides the camber field and checks the network. Validating copies the checked inputs into
''' MyContreF and MyFormat and runs LancerExportBIM. Progress comes back through the public
''' ShowProgres, which updates the labels, drives the lWait spinner painted in img_Wait, and on
''' success keeps the file path for cmd_OpenDir.
''' </summary>
Public Class Frm_ExportBIM
    Private strRevit As String
    Private strIFC As String
    ''' <summary>
    ''' Step messages indexed 0 to 8; ShowProgres does not use the step code as the index, for
    ''' example step 3 shows index 4 and step 5 shows index 8.
    ''' </summary>
    Private strEtape(0 To 8) As String
    ''' <summary>
    ''' Starts at -1 so the first DrawAttente call moves it to 0; it then cycles through 0 to 19.
    ''' </summary>
    Private iTime As Integer = -1
    ''' <summary>
    ''' Set True by step 0 and False by the negative failure codes; img_Wait draws its dot only
    ''' while it is True.
    ''' </summary>
    Private lWait As Boolean = False
    ''' <summary>
    ''' Holds the text passed with step 5, used as the full file path for explorer's /select.
    ''' </summary>
    Private FileNameBIM As String = ""
    Public MyContreF As Double = 0
    ''' <summary>
    ''' Index in cmb_Format: 0 for the Revit entry, 1 for ifc, in the order RemplirComboFormat adds
    ''' them.
    ''' </summary>
    Public MyFormat As Integer = 0
    Private lContreF As Boolean
    Private ValeurCf As Double
    ''' <summary>
    ''' Language entries for this form, keyed by names such as "TITLE"; HelpButton_Click also reads
    ''' it, and cmd_Annuler_Click empties it.
    ''' </summary>
    Private Bloc As New Dictionary(Of String, String)
    ''' <summary>
    ''' Governs whether the JSON copy button and the help button are shown.
    ''' </summary>
    Private lDebug As Boolean = False
    ''' <summary>
    ''' Points at LancerExportBIM (Mod_ServicesWeb); GestionExportThread invokes it synchronously.
    ''' </summary>
    Private oCallRUN As Action

#Region "Chargement de la fenetre LorlaZo"

    Private Sub Frm_ExportBIM_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Must run first: RemplirComboFormat adds strRevit and strIFC, which are only set here.
        GestionLangues()
        InitialiseDebug()
        InitialiseFenetre()

    End Sub

    ''' <summary>
    ''' Calls to this method are removed when DEBUG is not defined, so lDebug stays False in such
    ''' builds.
    ''' </summary>
    <Conditional("DEBUG")>
    Private Sub InitialiseDebug()
        lDebug = True
    End Sub

#End Region

#Region "Initialisation des constantes"
    Private Sub GestionLangues()
        Dim LOF_FRMBIMEXPORTlang As New cls_LinesOfFile(FileACB.Langue, "#FRMBIMEXPORT")
        LOF_FRMBIMEXPORTlang.CreationBloc(Bloc)
        ' A missing key makes Bloc.Item throw KeyNotFoundException; the captions after it keep
        ' their designer text, and strRevit and strIFC stay Nothing if they come after the failing
        ' key.
        Try
            Me.Text = Bloc.Item("TITLE")
            cmd_Valider.Text = Bloc.Item("EXPORT")
            cmd_Annuler.Text = Bloc.Item("CLOSE")
            grp_Donnees.Text = Bloc.Item("GRPPARAMETERS")
            etq_Format.Text = Bloc.Item("FORMAT")
            grp_Export.Text = Bloc.Item("GRPEXPORT")
            grp_ConnexionAbsente.Text = ""
            etq_WarningConnexion.Text = Bloc.Item("CONNEXW1")
            etq_WarningConnexion2.Text = Bloc.Item("CONNEXW2")
            cmd_OpenDir.Text = Bloc.Item("OPENDIR")
            etq_Contrefleche.Text = Bloc.Item("CONTREF")
            strRevit = "Autodesk Revit 2019"
            strIFC = "ifc"
            etq_EnCours.Text = Bloc.Item("WAIT")
            strEtape(0) = Bloc.Item("PREQUEST")
            strEtape(1) = Bloc.Item("SREQUEST")
            strEtape(2) = Bloc.Item("CONNECTIONOK")
            strEtape(3) = Bloc.Item("CONNECTIONNOTOK")
            strEtape(4) = Bloc.Item("PFILE")
            strEtape(5) = Bloc.Item("PFILENOTOK")
            strEtape(6) = Bloc.Item("DFILE")
            strEtape(7) = Bloc.Item("DFILENOTOK")
            strEtape(8) = Bloc.Item("DFILEOK")
            ToolTip1.SetToolTip(HelpButton, Bloc.Item("TIPSYMBOLS"))

        Catch ex As Exception
            GestionErreursACB(Me.Name, "GestionLangue", "Probleme dans la lecture des champs langue : " & ex.ToString)
        End Try
        LOF_FRMBIMEXPORTlang.Lines.Clear()
    End Sub

    'Initialise la fenetre ACB+ 
    Private Sub InitialiseFenetre()
        Me.Icon = Frm_LorlaZo.Icon
        If Not lDebug Then
            BtnCopyJson.Visible = False
            ' The JSON button sits in a row of its own, so the form is shortened to drop that row.
            Me.Height = 290
        End If
        RemplirComboFormat()
        cmd_OpenDir.Visible = False
        HelpButton.Visible = lDebug

        PrepareContrefleche()

        ' IsAvailable only reports whether a network connection is available; no server is
        ' contacted.
        If TesteConnexionInternetOK() Then
            grp_ConnexionAbsente.Visible = False
            grp_Export.Visible = True
            cmd_Valider.Enabled = True
            etq_EnCours.Visible = False
            etq_Etape.Visible = False
        Else
            grp_ConnexionAbsente.Visible = True
            grp_Export.Visible = False
            cmd_Valider.Enabled = False
            ' The warning group is laid out at y=342, below the 292-pixel client area, so it is
            ' moved into the place of the hidden export group.
            grp_ConnexionAbsente.Top = grp_Export.Top
            grp_ConnexionAbsente.Left = grp_Export.Left
        End If
    End Sub

    Private Sub RemplirComboFormat()
        cmb_Format.Items.Clear()
        cmb_Format.Items.Add(strRevit)
        cmb_Format.Items.Add(strIFC)
        cmb_Format.SelectedIndex = 0
    End Sub

    Private Function TesteConnexionInternetOK() As Boolean
        Dim lConnexionOK As Boolean = My.Computer.Network.IsAvailable
        TesteConnexionInternetOK = lConnexionOK
    End Function

    Private Sub PrepareContrefleche()
        lContreF = False
        ' Only beam types 1, 5, 8 and 9 of the current beam take a camber.
        If (tabPoutres(iPoutreEnCours).Type = 1 _
            Or tabPoutres(iPoutreEnCours).Type = 5 _
            Or tabPoutres(iPoutreEnCours).Type = 8 _
            Or tabPoutres(iPoutreEnCours).Type = 9) Then
            lContreF = True
        End If
        etq_Contrefleche.Visible = lContreF
        txt_ContreF.Visible = lContreF
        etq_UnitContreF.Visible = lContreF
        ' Shows the MyContreF set by the caller before the form loads, formatted as a dimension
        ' without its unit.
        If lContreF Then txt_ContreF.Text = GetStringNoUnit(MyContreF, Enu_TypeVariable.Dimension)
    End Sub
#End Region


#Region "Boutton de validation/annulation"
    Private Function ValideSaisie() As Boolean
        Dim lValide1 As Boolean
        Dim lValide As Boolean = True

        ' Without a camber field, validation always passes and ValeurCf keeps its previous value.
        If lContreF Then
            GestionErreurTextBox(txt_ContreF, Err_ContreF, 0, True, 0, False, kUnitLongueur(indUnitDimensions), lValide1, "w", BlocMessage.Item("ERRVALEUR"), BlocMessage.Item("ERRVALNUM"), BlocMessage.Item("ERRVALHLIM"), tabUnitLongueur(indUnitDimensions), ValeurCf)
            lValide = lValide And lValide1
        End If
        ValideSaisie = lValide
    End Function
    Private Sub cmd_Valider_Click(sender As System.Object, e As System.EventArgs) Handles cmd_Valider.Click
        If ValideSaisie() Then
            ' MyContreF changes only after valid input, so cancelling keeps the caller's value.
            MyContreF = ValeurCf
            MyFormat = cmb_Format.SelectedIndex
            GestionExportThread()
        End If
    End Sub

    Private Sub GestionExportThread()
        ' Invoke is synchronous, so the export runs on the UI thread and this click does not
        ' return until LancerExportBIM ends.
        oCallRUN = AddressOf LancerExportBIM
        oCallRUN.Invoke()
    End Sub

    Public Sub ShowProgres(ByVal IEtape As Integer, MyText As String)
        ' Negative codes are failures: -1 shows the connection-failure text, -2 and -3 the
        ' file-preparation failure text. Each hides etq_EnCours and stops the spinner.
        Select Case IEtape
            Case -1 'pas de programme alternatif compatible
                etq_EnCours.Visible = False
                etq_Etape.Text = strEtape(3) & " / " & MyText
                etq_EnCours.Visible = False
                lWait = False
            Case -2 'probleme lors de la copy du fichier squelette 
                etq_EnCours.Visible = False
                etq_Etape.Text = strEtape(5) & " / " & MyText
                etq_EnCours.Visible = False
                lWait = False
            Case -3
                etq_EnCours.Visible = False
                etq_Etape.Text = strEtape(5) & " / " & MyText
                etq_EnCours.Visible = False
                lWait = False
            Case 0
                etq_EnCours.Visible = True
                etq_Etape.Visible = True
                etq_Etape.Text = strEtape(0)
                lWait = True
            Case 1
                etq_Etape.Text = strEtape(1)
            Case 2
                etq_Etape.Text = strEtape(2)
            Case 3
                ' Example: step 3 with "beam.ifc" shows the step text, two spaces, a dash, then
                ' "beam.ifc".
                If MyText <> "" Then
                    etq_Etape.Text = strEtape(4) & "  - " & MyText
                Else
                    etq_Etape.Text = strEtape(4)
                End If

            Case 4
                etq_Etape.Text = strEtape(6)
            Case 5
                etq_Etape.Text = strEtape(8) & " / " & MyText
                etq_EnCours.Visible = False
                FileNameBIM = MyText
                cmd_OpenDir.Visible = True
                HelpButton.Visible = True
        End Select
        ' Refresh repaints at once, which matters while the export holds the UI thread.
        Me.Refresh()
    End Sub

    Private Sub img_Wait_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles img_Wait.Paint
        If lWait Then
            DrawAttente(e.Graphics, img_Wait.ClientRectangle.Height, img_Wait.ClientRectangle.Width)
        End If
    End Sub

    ''' <summary>
    ''' Example with the 60x60 img_Wait: MaxR = √7200/2 ≈ 42.4, MinR ≈ 10.6, MyCenterY ≈ 26.5, and
    ''' the dot of radius MinR sits about 21.2 from the origin. iTime 0 gives Angle π, so Y ≈ +21.2.
    ''' iTime 5 gives Angle 0, so Y ≈ −21.2. The dot swings back and forth, one step per paint.
    ''' </summary>
    Private Sub DrawAttente(ByVal MyGr As Graphics, ByVal sHI As Single, ByVal sWi As Single)
        Dim MaxR, MinR, MyCenterX, MyCenterY, MyPasAngulaire As Single
        Dim MyParam As strAffichage
        Dim DEUX_PI As Single = 2 * Math.PI
        MyPasAngulaire = DEUX_PI / 20
        Dim Angle As Single
        Dim PI_DIV As Single = Math.PI
        MaxR = CSng(Math.Sqrt(Math.Pow(sHI, 2) + Math.Pow(sWi, 2)) / 2)
        iTime += 1
        If iTime >= 20 Then iTime = 0
        Angle = Math.PI - PI_DIV * Math.Sin(1 * iTime * MyPasAngulaire)
        MyCenterX = MaxR
        MinR = MaxR / 4
        MyCenterY = CSng(MyCenterX + MinR) / 2
        MyParam = GetParametresAffichage(-MyCenterY, -MyCenterY, MyCenterY, MyCenterY, sWi, sHI)
        Dim X As Single = CSng((MyCenterX / 2) * Math.Sin(Angle))
        Dim Y As Single = CSng(-(MyCenterX / 2) * Math.Cos(Angle))
        Using MyBrush As New SolidBrush(Color.Blue), MyPen As New Pen(Color.Black)
            AddCerclePlein(MyGr, MyBrush, X, Y, MinR, MyParam, True, MyPen)
        End Using
    End Sub

#End Region

    Private Sub cmd_OpenDir_Click(sender As System.Object, e As System.EventArgs) Handles cmd_OpenDir.Click
        OpenDirectory()
    End Sub

    Private Sub OpenDirectory()
        ' The /n and /select switches open a new explorer window with the exported file
        ' highlighted.
        Try
            Process.Start("explorer.exe", " /n, /select, " & FileNameBIM)
        Catch ex As System.ComponentModel.Win32Exception
            ' Mono outside Windows has no explorer.exe: the desktop's opener shows the folder.
            Try
                Process.Start("xdg-open", """" & CheminLocal(Repertoire(FileNameBIM)) & """")
            Catch ex2 As Exception
                GestionErreursACB(Me.Name, "OpenDirectory", ex2.Message)
            End Try
        End Try
    End Sub

    Private Sub BtnCopyJson_Click(sender As Object, e As EventArgs) Handles BtnCopyJson.Click
        Dim JsonString As String
        ' Puts the current beam's JSON on the clipboard; the button is hidden unless lDebug is
        ' True.
        GenereJSON(tabPoutres(iPoutreEnCours), JsonString)
        My.Computer.Clipboard.SetText(JsonString)
    End Sub

    Private Sub HelpButton_Click(sender As Object, e As EventArgs) Handles HelpButton.Click
        ' The button appears in debug or after step 5 succeeds; it passes the current beam with
        ' the language block.
        GenereNdCBIM(tabPoutres(iPoutreEnCours), Bloc)
    End Sub

    Private Sub cmd_Annuler_Click(sender As System.Object, e As System.EventArgs) Handles cmd_Annuler.Click
        ' The designer gives this button DialogResult Cancel, so the form closes after the
        ' language block is emptied.
        Bloc.Clear()
    End Sub
End Class
