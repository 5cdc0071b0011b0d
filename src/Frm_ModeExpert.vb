''' <summary>
''' Expert-mode entry of Frm_Configuration (OK with Ctrl held). The entry is checked exactly as in
''' Frm_ConfigNEW_ModeExpert, but the result goes straight into the global InfoACB.lExpert, which
''' the caller compares with its copy taken at load to decide whether to rewrite the INI file.
''' Turning expert mode on also turns SmartBeam on, as the INI key EXPE does.
''' </summary>
Public Class Frm_ModeExpert

    Dim Bloc As New Dictionary(Of String, String)
    ''' <summary>
    ''' Message shown when an entry is rejected.
    ''' </summary>
    Private strNotValide As String

    Private Sub Frm_ModeExpert_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim MyLecteur As New cls_LinesOfFile(FileACB.Langue, "#FRMMODEEXPERT")
        MyLecteur.CreationBloc(Bloc)
        Try
            Me.Text = Bloc("TITLE")
            etq_Expert.Text = Bloc("ACTIVER")
            cmd_Valider.Text = Bloc("VALIDATE")
            cmd_Annuler.Text = Bloc("CANCEL")
            strNotValide = Bloc("NOTVALID")
        Catch ex As Exception
            GestionErreursACB(Me.Name, "GestionLangue", "Probleme dans la lecture des champs langue")
        End Try
    End Sub

    ''' <summary>
    ''' An accepted entry closes the dialog; a rejected one is reported and the box is cleared.
    ''' </summary>
    Private Sub cmd_Valider_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Valider.Click
        Dim words As String() = Nothing
        Dim Count As Integer
        DecomposeLine(Me.txt_Expert.Text, MyConst.SEPARATEURS_1, words, Count)
        Me.txt_Expert.Text = ""
        If Count >= 2 Then
            If words(1).ToUpper.Substring(0, Math.Min(4, words(1).Length)) = "EXPE" Then
                If words(2).ToUpper = "ACB+RD" Then
                    InfoACB.lExpert = True
                    InfoACB.lSmartBeam = True
                    Me.Close()
                    Exit Sub
                ElseIf words(2).ToUpper.Substring(0, Math.Min(2, words(2).Length)) = "NO" Then
                    InfoACB.lExpert = False
                    Me.Close()
                    Exit Sub
                End If
            End If
        End If
        GestionErreursACB("Expert Mode", "", Me.strNotValide)
    End Sub

    Private Sub cmd_Annuler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Annuler.Click
        Me.Close()
    End Sub

End Class
