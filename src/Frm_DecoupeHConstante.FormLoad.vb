Partial Public Class Frm_DecoupeHConstante
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Windows Forms raises Load once, before the form is first displayed, so these calls run
    ''' before the user sees the window. GestionLangue is called before InitialisationFenetre.
    ''' Whatever the language step sets is therefore already in place when the window initialisation
    ''' runs.
    ''' </summary>
    Private Sub Frm_DecoupeHConstante_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        GestionLangue()
        InitialisationFenetre()
    End Sub

End Class
