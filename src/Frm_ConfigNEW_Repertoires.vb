''' <summary>
''' Folders page of Frm_ConfigNEW (index 1). It edits the working folder RepWDirLocal and the
''' start-up choice lWorkDefautLocal of the parent: default, the folder set here, or last, the
''' folder of the last file opened. TransfertSaisie writes both into RepACB on OK. The
''' installation and configuration folders are shown read-only.
''' </summary>
Public Class Frm_ConfigNEW_Repertoires

    ''' <summary>
    ''' True during Load so the handlers don't write back values that were only copied from the
    ''' parent.
    ''' </summary>
    Dim lBuild As Boolean
    Const BALISE As String = "OPTIONSDIR"
    ''' <summary>
    ''' Description shown in the folder dialog.
    ''' </summary>
    Private strFolder As String

    Private Sub Frm_ConfigNEW_Repertoires_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        lBuild = True
        GestionLangue(Frm_ConfigNEW.BlocLangues(BALISE))
        InitialiseFenetre()
        lBuild = False
    End Sub

    Private Sub InitialiseFenetre()
        Frm_ConfigNEW.PositionnePanelFille(Me.Panel1)
        txt_Travail.Text = Frm_ConfigNEW.RepWDirLocal
        txt_Install.Text = RepACB.Installation
        txt_Config.Text = RepACB.Config
        If Frm_ConfigNEW.lWorkDefautLocal Then
            opt_Default.Checked = True
        Else
            opt_Last.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' Item throws KeyNotFoundException if MyBloc lacks any of these keys.
    ''' </summary>
    Private Sub GestionLangue(ByVal MyBloc As Dictionary(Of String, String))
        etq_WorkDir.Text = MyBloc.Item("WORKDIR")
        etq_InitDir.Text = MyBloc.Item("STARTDIR")
        opt_Default.Text = MyBloc.Item("DEFAULT")
        opt_Last.Text = MyBloc.Item("LAST")
        etq_Install.Text = MyBloc.Item("INSTALLDIR")
        etq_Config.Text = MyBloc.Item("CONFIGDIR")
        strFolder = MyBloc.Item("FOLDER")
    End Sub

    ''' <summary>
    ''' Relabels on every show or hide so a language chosen on the general page takes effect here.
    ''' </summary>
    Private Sub MAJ_Langue(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged
        If Not lBuild Then GestionLangue(Frm_ConfigNEW.BlocLangues(BALISE))
    End Sub

    ''' <summary>
    ''' The dialog opens on the folder being edited; a chosen folder that does not exist is created.
    ''' </summary>
    Private Sub cmd_Travail_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmd_Travail.Click
        Using FolderDialog As New FolderBrowserDialog
            FolderDialog.SelectedPath = Frm_ConfigNEW.RepWDirLocal
            FolderDialog.ShowNewFolderButton = True
            FolderDialog.Description = strFolder
            If FolderDialog.ShowDialog() = DialogResult.OK AndAlso FolderDialog.SelectedPath <> "" Then
                If Not System.IO.Directory.Exists(FolderDialog.SelectedPath) Then System.IO.Directory.CreateDirectory(FolderDialog.SelectedPath)
                Frm_ConfigNEW.RepWDirLocal = FolderDialog.SelectedPath
                txt_Travail.Text = FolderDialog.SelectedPath
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Handles both buttons, so one switch fires it twice; each run stores whether the default
    ''' folder is checked.
    ''' </summary>
    Private Sub opt_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles opt_Default.CheckedChanged, opt_Last.CheckedChanged
        If lBuild Then Exit Sub
        Frm_ConfigNEW.lWorkDefautLocal = opt_Default.Checked
    End Sub

End Class
