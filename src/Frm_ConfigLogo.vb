Imports System.Windows.Forms
Imports System.IO

''' <summary>
''' Holds the chosen logo path and writes it back either to the configuration window or to the
''' application settings, depending on which window opened it.
''' </summary>
Public Class Frm_ConfigLogo

    ' Variables
    Dim FileLocal As String
    Dim strImages As String
    ''' <summary>
    ''' True when opened from the configuration window; chooses both where the starting path comes
    ''' from and where the result goes.
    ''' </summary>
    Dim lConfigDirect As Boolean

    ' Evenements de la feuille
    Private Sub Frm_ConfigLogo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        GestionLangue()
        InitialiseFenetre()
    End Sub

    Private Sub GestionLangue()

        Dim Langue_Local As cls_LinesOfFile
        Dim dictionnaire As Dictionary(Of String, String)
        ' Lecture de l'ensemble du bloc pour affectation des variables langues
        Langue_Local = New cls_LinesOfFile(FileACB.Langue, "#FRMCONFIGLOGO")
        dictionnaire = New Dictionary(Of String, String)
        Langue_Local.CreationBloc(dictionnaire)
        ' A missing key throws at that line, so later labels keep their designer text and
        ' strImages can stay Nothing.
        Try
            Me.Text = dictionnaire("TITLE")
            Me.cmd_Valider.Text = dictionnaire("OK")
            Me.cmd_Annuler.Text = dictionnaire("CANCEL")
            Me.Btn_Logo.Text = dictionnaire("IMPORT")
            Me.chk_ShowLogo.Text = dictionnaire("ADDLOGO")
            strImages = dictionnaire("PICS")
            Me.grp_Dessin.Text = ""
        Catch EX As Exception
            GestionErreursACB(Me.Name, "GestionLangue", "Probleme dans la lecture des champs langue")
        End Try

    End Sub

    Private Sub InitialiseFenetre()
        Me.Icon = Frm_LorlaZo.Icon
        ' Initialisation des paramètres
        lConfigDirect = (iComWnd = Enu_Fenetre.Configuration)
        If lConfigDirect Then
            FileLocal = Frm_Configuration.FileLogoLocal
        Else
            FileLocal = FileACB.LogoNdC
        End If
        ' Any close other than through Valider leaves Annuler here; cmd_Valider_Click replaces it
        ' with Nulle.
        iComWnd = Enu_Fenetre.Annuler
        ' MAJ
        chk_ShowLogo.Checked = InfoACB.lAddCustomLogo
        MAJ_Picture()
    End Sub

    Private Sub MAJ_Picture()
        If IO.File.Exists(FileLocal) Then
            Dim fsImage As System.IO.FileStream
            fsImage = New System.IO.FileStream(FileLocal, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.Read)
            Try
                Using imgTemp As Drawing.Image = Drawing.Image.FromStream(fsImage)
                    img_Logo.Image = New Drawing.Bitmap(imgTemp)
                End Using
            Finally
                fsImage.Close()
            End Try
            img_Logo.Invalidate()
        Else
            ' A missing or empty path clears the preview instead of keeping the previous image.
            img_Logo.Image = Nothing
            img_Logo.Refresh()
        End If
    End Sub

    Private Sub cmd_Valider_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Valider.Click
        If ValideSaisie() Then
            TransfertSaisie()
            iComWnd = Enu_Fenetre.Nulle
            Me.Close()
        End If
    End Sub

    Private Function ValideSaisie() As Boolean
        ' Always True, so Valider always transfers the input.
        ValideSaisie = True
    End Function

    Private Sub TransfertSaisie()
        Dim strExt As String
        Dim strRep As String
        Dim strFile As String
        Dim lAddCustomLogo As Boolean
        Dim lMAJ As Boolean
        Dim strNewFile As String
        ' In configuration mode the image is copied into the configuration folder as CustomLogo
        ' plus the original extension, overwriting any earlier copy; for example D:\pics\logo.png
        ' becomes RepACB.Config\CustomLogo.png.
        If lConfigDirect Then
            Frm_Configuration.lAddLogoLocal = chk_ShowLogo.Checked
            If String.IsNullOrEmpty(FileLocal) Then Exit Sub
            strExt = Path.GetExtension(FileLocal)
            strFile = Path.GetFileNameWithoutExtension(FileLocal)
            strRep = Path.GetDirectoryName(FileLocal)
            strNewFile = RepACB.Config & "\CustomLogo" & strExt
            ' The case-sensitive path comparison skips copying a file onto itself when the logo
            ' already is the stored copy.
            If strNewFile <> FileLocal Then
                File.Copy(FileLocal, strNewFile, True)
                Frm_Configuration.FileLogoLocal = strNewFile
            End If
        Else
            lAddCustomLogo = chk_ShowLogo.Checked
            ' lMAJ becomes True if either the flag or the path changed, and only then is the INI
            ' file regenerated.
            If lAddCustomLogo <> InfoACB.lAddCustomLogo Then lMAJ = True
            InfoACB.lAddCustomLogo = lAddCustomLogo
            If FileACB.LogoNdC <> FileLocal Then lMAJ = True
            FileACB.LogoNdC = FileLocal
            If lMAJ Then
                GenereFichierINI(FileACB.INI)
            End If
        End If
    End Sub

    Private Sub cmd_Annuler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Annuler.Click
        Me.Close()
    End Sub

    Private Sub Btn_Logo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Logo.Click
        Dim dlgImport As OpenFileDialog = New OpenFileDialog
        Dim objDirInfo As DirectoryInfo

        ' A single filter entry whose label comes from the language file and whose patterns cover
        ' JPG, BMP and PNG.
        dlgImport.Filter = strImages & " | *.jpg; *.bmp; *.png"

        dlgImport.InitialDirectory = RepACB.WorkDataDefault
        objDirInfo = New DirectoryInfo(RepACB.WorkDataDefault)
        Dim strAncienFichier As String = FileLocal
        Try
            ' Cancelling, or an empty file name, leaves FileLocal and the preview unchanged.
            If dlgImport.ShowDialog() = Windows.Forms.DialogResult.OK And dlgImport.FileName <> String.Empty Then
                FileLocal = dlgImport.FileName
                ' Raffraichissement image
                MAJ_Picture()
            End If
        Catch ex As Exception
            FileLocal = strAncienFichier
            GestionErreursACB(Me.Name, "Btn_Logo_Click", "Probleme dans la lecture de l'image")
        End Try
        dlgImport.Dispose()
    End Sub
End Class
