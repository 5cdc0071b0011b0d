Partial Public Class Frm_DecoupeHVariable
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' This handler runs when the form loads, before it is first displayed, so both calls finish
    ''' before the user sees the window. GestionLangue runs after InitialisationFenetre, so any
    ''' control text both of them set ends up with the value GestionLangue writes.
    ''' </summary>
    Private Sub Frm_DecoupeHVariable_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        InitialisationFenetre()
        GestionLangue()
    End Sub

End Class
