''' <summary>
''' Shows a fixed-size "under construction" notice, centred on screen, whose OK button closes it;
''' the title, button text and icon are set at load.
''' </summary>
Public Class Frm_EnConstruction

  Private Sub cmd_Valider_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Valider.Click
    Me.Close()
  End Sub

  Private Sub Frm_EnConstruction_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
    Me.cmd_Valider.Text = "OK"
    Me.Text = "ACB 2008"
    Me.Icon = Frm_LorlaZo.Icon
  End Sub
End Class
