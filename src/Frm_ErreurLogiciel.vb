''' <summary>
''' Reports a software error by showing its module, routine and description in a fixed dialog.
''' Loading runs GestionLangue before InitialisationFenetre: the link is placed after etq_Consulter,
''' whose width depends on the text set first. Interface text comes from the "#FRMERREURLOGICIEL"
''' block of the language file, or from English defaults when that file is absent. The support link
''' opens a pre-filled message.
''' </summary>
Public Class Frm_ErreurLogiciel

  Private Sub Frm_ErreurLogiciel_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
    Call GestionLangue()
    Call InitialisationFenetre()
  End Sub
  Private Sub GestionLangue()
    Dim LogFile As cls_LinesOfFile
    Dim dicoLangue As Dictionary(Of String, String)
    If System.IO.File.Exists(FileACB.Langue) Then
      LogFile = New cls_LinesOfFile(FileACB.Langue, "#FRMERREURLOGICIEL")
      dicoLangue = New Dictionary(Of String, String)

      Call LogFile.CreationBloc(dicoLangue)
      Try

        ' A missing key throws and jumps to the catch, so labels set before it keep their new text
        ' and the rest keep their designer names.
        Me.Text = dicoLangue("TITLE")
        Me.cmd_Valider.Text = dicoLangue("OK")
        Me.grp_Description.Text = dicoLangue("GRPERREUR")
        Me.etq_Warning.Text = dicoLangue("ERREUR")
        Me.etq_Routine.Text = dicoLangue("ROUTINE") & " :"
        Me.etq_Module.Text = dicoLangue("MODULE") & " :"
        Me.etq_Description.Text = dicoLangue("DESCRIPTION") & " :"
        Me.etq_Consulter.Text = dicoLangue("CONSULTER")
        Me.lnk_Mail.Text = dicoLangue("MAIL")
      Catch ex As Exception
        Call GestionErreursACB(Me.Name, "GestionLangue", "Probleme dans la lecture des champs langue")
      End Try
    Else
      Me.Text = "ACB + Error"
      Me.cmd_Valider.Text = "OK"
      Me.grp_Description.Text = "Description"
      Me.etq_Warning.Text = "Error"
      Me.etq_Routine.Text = "Subroutine :"
      Me.etq_Module.Text = "Module :"
      Me.etq_Description.Text = "Description :"
      Me.etq_Consulter.Text = "Do refer to PriroNor help"
      Me.lnk_Mail.Text = "support@company.example"
    End If
  End Sub
  Private Sub InitialisationFenetre()

    Me.Icon = Frm_LorlaZo.Icon
    Me.txt_Description.BorderStyle = BorderStyle.None
    Me.txt_Description.BackColor = Me.BackColor
    Me.txt_Description.ReadOnly = True
    Me.txt_Description.TabStop = False
    ' etq_Consulter is AutoSize, so its width follows its text; Left 42 and width 72 place the
    ' link at 116.
    Me.lnk_Mail.Left = Me.etq_Consulter.Left + Me.etq_Consulter.Width + 2

  End Sub
  Private Sub cmd_Valider_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Valider.Click
    Me.Close()
  End Sub

  Private Sub lnk_Mail_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnk_Mail.LinkClicked
    ' The link's text becomes the address, so a MAIL entry in the language file changes the
    ' recipient.
    Dim href As String = "mailto:" & Me.lnk_Mail.Text & _
                                     "?subject=Error ACB+ Software " & VersionACB.Titre & _
                                     " - Module: " & Me.etq_OrigineModule.Text & " - Sub: " & Me.etq_OrigineRoutine.Text
    ' Process.Start passes the mailto URI to the default mail handler.
    System.Diagnostics.Process.Start(href)
  End Sub
End Class
