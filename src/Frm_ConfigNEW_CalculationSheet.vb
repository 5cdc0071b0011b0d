Imports System.IO

''' <summary>
''' Shows and edits the calculation-sheet settings that Frm_ConfigNEW holds: a detail level, a logo
''' flag and a logo file path. On load, captions come from the language block under BALISE, the list
''' and the checkbox are set from the stored values, and the logo preview is drawn. lBuild stays
''' True during this, so the change handlers don't write those values back. After that, each user
''' change goes straight to Frm_ConfigNEW, and importing or removing a logo sets LogoFileNameLocal
''' and then redraws the preview through MAJ_Picture.
''' </summary>
Public Class Frm_ConfigNEW_CalculationSheet

    ''' <summary>
    ''' True while the controls are being filled; the change handlers return at once while it is
    ''' set.
    ''' </summary>
    Private lBuild As Boolean

    Private Const BALISE As String = "OPTIONSCALCULATIONSHEET"

    ''' <summary>
    ''' Stored detail-level codes. The list shows them in another order (codes 4, 3, 0, 2, 1 for
    ''' rows 0 to 4), so both directions need a mapping.
    ''' </summary>
    Private Const COMPLETE As Integer = 0
    Private Const DESSINPOUTRE As Integer = 1
    Private Const DETAILLEE As Integer = 2
    Private Const SYNTHESE As Integer = 3
    Private Const ULTRASYNTHESE As Integer = 4

    ''' <summary>
    ''' Description part of the open-file dialog filter, read from the language block.
    ''' </summary>
    Private strImages As String

    Private Sub Frm_OptionsUnites_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Init wm
        lBuild = True
        'Init form
        GestionLangue(Frm_ConfigNEW.BlocLangues(BALISE))
        InitialiseFenetre()
        ' Cleared only after the controls are filled, so that later user changes are saved.
        lBuild = False
    End Sub

#Region "INITIALISATION DE LA FENETRE"

    Private Sub InitialiseFenetre()
        'Init form
        Frm_ConfigNEW.PositionnePanelFille(Panel1)
        RemplirLstNiveauxNDC(Frm_ConfigNEW.BlocLangues(BALISE))
        chk_ShowLogo.Checked = Frm_ConfigNEW.lAddLogoLocal
        MAJ_Picture()
    End Sub

    Private Sub GestionLangue(ByVal MyBloc As Dictionary(Of String, String))
        ' Each key must be present in the block, or the Dictionary indexer throws
        ' KeyNotFoundException.
        etq_Detail.Text = MyBloc("CONTENTSNDC")
        etq_Logo.Text = MyBloc("ETQLOGO")
        Btn_Logo.Text = MyBloc("IMPORT")
        chk_ShowLogo.Text = MyBloc("ADDLOGO")
        strImages = MyBloc("PICS")
    End Sub

    Private Sub MAJLangueFenetre()
        Dim MyBloc As New Dictionary(Of String, String)
        GestionLangue(MyBloc)
    End Sub

#End Region

#Region "REMPLISSAGE DES CONTROLES DE LISTE"

    Private Sub RemplirLstNiveauxNDC(ByVal MyBloc As Dictionary(Of String, String))
        lst_DetailNDC.Items.Clear()
        lst_DetailNDC.Items.Add(MyBloc("NDCULTRAS"))
        lst_DetailNDC.Items.Add(MyBloc("NDCSYNTHESIS"))
        lst_DetailNDC.Items.Add(MyBloc("NDCCOMPLETE"))
        lst_DetailNDC.Items.Add(MyBloc("NDCDETAIL"))
        lst_DetailNDC.Items.Add(MyBloc("NDCDRAWINGS"))
        ' For example, a stored 2 (DETAILLEE) selects row 3. A code outside 0 to 4 matches no case
        ' and leaves no row selected.
        Select Case Frm_ConfigNEW.NiveauNdCLocal
            Case ULTRASYNTHESE
                lst_DetailNDC.SelectedIndex = 0
            Case SYNTHESE
                lst_DetailNDC.SelectedIndex = 1
            Case COMPLETE
                lst_DetailNDC.SelectedIndex = 2
            Case DETAILLEE
                lst_DetailNDC.SelectedIndex = 3
            Case DESSINPOUTRE
                lst_DetailNDC.SelectedIndex = 4
        End Select

        lst_DetailNDC.Refresh()
    End Sub

    Private Sub RemplirListUnites(ByVal MyList As ListBox, ByVal TabUnits() As String, ByVal MyIndex As Integer)
        MyList.Items.Clear()
        For index As Integer = 0 To TabUnits.GetUpperBound(0)
            MyList.Items.Add(TabUnits(index))
        Next
        ' MyIndex must be -1 or a valid row, or setting SelectedIndex throws.
        MyList.SelectedIndex = MyIndex
        MyList.Refresh()
    End Sub

#End Region

    Private Sub MAJ_Picture()
        ' An empty or missing path takes the Else branch, which clears the preview and hides the
        ' remove button.
        If System.IO.File.Exists(Frm_ConfigNEW.LogoFileNameLocal) Then
            Using fs As New FileStream(Frm_ConfigNEW.LogoFileNameLocal, FileMode.Open, FileAccess.Read)
                Using img As System.Drawing.Image = System.Drawing.Image.FromStream(fs)
                    img_Logo.Image = New System.Drawing.Bitmap(img)
                End Using
            End Using
            img_Logo.Invalidate()
            Btn_Close.Visible = True
        Else
            img_Logo.Image = Nothing
            img_Logo.Refresh()
            Btn_Close.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Captions are reapplied on every visibility change except during Load, which has already
    ''' applied them.
    ''' </summary>
    Private Sub MAJ_Langue(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Not lBuild Then GestionLangue(Frm_ConfigNEW.BlocLangues(BALISE))
    End Sub

    Private Sub lst_DetailNDC_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lst_DetailNDC.SelectedIndexChanged
        If lBuild Then Exit Sub

        ' Inverse of the mapping in RemplirLstNiveauxNDC; for example, row 0 stores 4
        ' (ULTRASYNTHESE). An index of -1 matches nothing and keeps the stored level.
        Select Case lst_DetailNDC.SelectedIndex
            Case 0
                Frm_ConfigNEW.NiveauNdCLocal = 4
            Case 1
                Frm_ConfigNEW.NiveauNdCLocal = 3
            Case 2
                Frm_ConfigNEW.NiveauNdCLocal = 0
            Case 3
                Frm_ConfigNEW.NiveauNdCLocal = 2
            Case 4
                Frm_ConfigNEW.NiveauNdCLocal = 1
        End Select
    End Sub

    Private Sub chk_ShowLogo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_ShowLogo.CheckedChanged
        If lBuild Then Exit Sub

        Frm_ConfigNEW.lAddLogoLocal = chk_ShowLogo.Checked
    End Sub

    Private Sub Btn_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Close.Click
        ' With an empty path, File.Exists is false, so MAJ_Picture empties the preview and hides
        ' this button.
        Frm_ConfigNEW.LogoFileNameLocal = ""
        MAJ_Picture()
    End Sub

    Private Sub Btn_Logo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Logo.Click
        Dim m_FileDial As New OpenFileDialog

        ' The filter takes the form "description | patterns", with one pattern group for jpg, bmp
        ' and png files.
        m_FileDial.Filter = strImages & " | *.jpg; *.bmp; *.png"
        m_FileDial.InitialDirectory = RepACB.WorkDataDefault
        Dim MyDir As New DirectoryInfo(RepACB.WorkDataDefault)
        Dim OldLogo As String = Frm_ConfigNEW.LogoFileNameLocal

        Try
            If m_FileDial.ShowDialog() = Windows.Forms.DialogResult.OK And m_FileDial.FileName <> String.Empty Then
                ' The path is stored before the picture loads; a load failure that ends in the
                ' Catch puts the previous path back.
                Frm_ConfigNEW.LogoFileNameLocal = m_FileDial.FileName
                MAJ_Picture()
            End If
        Catch ex As Exception
            Frm_ConfigNEW.LogoFileNameLocal = OldLogo
            MessageBox.Show(ex.Message)
        End Try
        ' Runs after the Try, so the dialog is disposed whether the load succeeded or failed.
        m_FileDial.Dispose()
    End Sub
End Class
