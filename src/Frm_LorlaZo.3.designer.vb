Partial Class Frm_LorlaZo
    Inherits System.Windows.Forms.Form

End Class
