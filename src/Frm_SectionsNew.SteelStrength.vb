Partial Public Class Frm_SectionsNew
    Inherits System.Windows.Forms.Form

#Region "Déclarations"

#End Region

#Region "Méthodes"


#Region "gestion des événements"


    Private Sub GestionFyChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles txt_FyFS.TextChanged, txt_FyFI.TextChanged, txt_FuFS.TextChanged, txt_FuFI.TextChanged
        If lBuild Then
            Return
        End If
        Dim myValue As Single
        ' A return of 0 means the text was accepted, and myValue then holds the entered number in
        ' the displayed pressure unit.
        If ValideSaisieTextBox(sender, True, 0 / kUnitPression(indUnitPression), False, 0, myValue) = 0 Then
            sender.ForeColor = ColorOK.Couleur
            Select Case sender.name
                Case txt_FyFS.Name
                    ' Multiplying by the factor of the selected unit converts the entry before it
                    ' is stored in the section.
                    MySectionSup.Acier.Fy = myValue * kUnitPression(indUnitPression)
                    tabErrorP(10).SetError(txt_FyFS, "")
                    If lSymetric Then
                        MySectionInf.Acier.Fy = MySectionSup.Acier.Fy
                        ' Assigning the lower box's text raises TextChanged again when the text
                        ' differs, so this handler runs for txt_FyFI and also clears that box's
                        ' error.
                        txt_FyFI.Text = txt_FyFS.Text
                    End If
                Case txt_FyFI.Name
                    MySectionInf.Acier.Fy = myValue * kUnitPression(indUnitPression)
                    tabErrorP(11).SetError(txt_FyFI, "")
                Case txt_FuFS.Name
                    MySectionSup.Acier.Fu = myValue * kUnitPression(indUnitPression)
                    tabErrorP(12).SetError(txt_FuFS, "")
                    If lSymetric Then
                        MySectionInf.Acier.Fu = MySectionSup.Acier.Fu
                        txt_FuFI.Text = txt_FuFS.Text
                    End If
                Case txt_FuFI.Name
                    MySectionInf.Acier.Fu = myValue * kUnitPression(indUnitPression)
                    tabErrorP(13).SetError(txt_FuFI, "")
            End Select
            img_Section.Invalidate()
            MAJ_DonneesFinales()
        Else
            ' A rejected entry only changes the colour: the section keeps its previous value and
            ' the error text is left as it was.
            sender.ForeColor = ColorError.Couleur
        End If
    End Sub

    Private Sub GestionEnterTextBox(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles txt_HtS.Enter, txt_BfS.Enter, txt_TfS.Enter, txt_RcS.Enter, txt_TwS.Enter, _
            txt_HtI.Enter, txt_BfI.Enter, txt_TfI.Enter, txt_RcI.Enter, txt_TwI.Enter
        ' The selection stays highlighted after the box loses focus.
        sender.HideSelection = False
    End Sub

#End Region



#End Region

End Class
