''' <summary>
''' Shows the options in the language block keyed by BALISE, loads the parent window's current
''' settings into the controls, then writes each later change straight back to the parent's shared
''' fields.
''' </summary>
Public Class Frm_ConfigNEW_Editor
    ''' <summary>
    ''' True during Load so the handlers don't write back values that were only copied from the
    ''' parent.
    ''' </summary>
    Dim lBuild As Boolean
    Const BALISE As String = "OPTIONSEDITOR"

    Private Sub Frm_ConfigNEW_Editor_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lBuild = True
        GestionLangue(Frm_ConfigNEW.BlocLangues(BALISE))
        InitialiseFenetre()
        lBuild = False
    End Sub

    Private Sub InitialiseFenetre()
        Frm_ConfigNEW.PositionnePanelFille(Me.Panel1)

        Me.chk_DisplayNVP.Checked = Frm_ConfigNEW.lShowNavPanLocal

        If Frm_ConfigNEW.lMaxWindowLocal Then
            Me.Opt_FullScreen.Checked = True
        Else
            Me.Opt_Normal.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' Item throws KeyNotFoundException if MyBloc lacks any of these keys.
    ''' </summary>
    Private Sub GestionLangue(ByVal MyBloc As Dictionary(Of String, String))
        Me.etq_NVP.Text = MyBloc.Item("NAVPAN")
        Me.chk_DisplayNVP.Text = MyBloc.Item("DISPLAYNVP")
        Me.etq_WindowSize.Text = MyBloc.Item("WINDOWSIZE")
        Me.Opt_FullScreen.Text = MyBloc.Item("FULLSCREEN")
        Me.Opt_Normal.Text = MyBloc.Item("NORMAL")
    End Sub

    Private Sub chk_DisplayNVP_CheckedChanged(sender As Object, e As EventArgs) Handles chk_DisplayNVP.CheckedChanged
        If lBuild Then Exit Sub
        Frm_ConfigNEW.lShowNavPanLocal = Me.chk_DisplayNVP.Checked
    End Sub

    ''' <summary>
    ''' Handles both buttons, so one switch fires it twice; each run stores whether full screen is
    ''' checked.
    ''' </summary>
    Private Sub Opt_WindowSize_CheckedChanged(sender As Object, e As EventArgs) Handles Opt_FullScreen.CheckedChanged, Opt_Normal.CheckedChanged
        If lBuild Then Exit Sub
        Frm_ConfigNEW.lMaxWindowLocal = Me.Opt_FullScreen.Checked
    End Sub
End Class
