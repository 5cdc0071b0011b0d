Public Class Frm_ConfigNEW_ModeExpert

    ''' <summary>
    ''' True while Load runs, so the VisibleChanged handler does not reload the labels while the
    ''' page is still being built.
    ''' </summary>
    Private lBuild As Boolean
    ''' <summary>
    ''' Key of this page's label dictionary inside Frm_ConfigNEW.BlocLangues.
    ''' </summary>
    Private Const BALISE As String = "OPTIONSEXPERT"

    ''' <summary>
    ''' Localized message loaded by GestionLangue and shown when an entry is rejected.
    ''' </summary>
    Private strNotValide As String

    Private Sub Frm_OptionsUnites_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        lBuild = True
        GestionLangue(Frm_ConfigNEW.BlocLangues.Item(BALISE))
        InitialiseFenetre()
        lBuild = False
    End Sub

    Private Sub InitialiseFenetre()
        Frm_ConfigNEW.PositionnePanelFille(Me.Panel1)
        MAJ_Fenetre_Expert()
    End Sub

    Private Sub GestionLangue(ByVal MyBloc As Dictionary(Of String, String))
        Me.etq_ActiverExpert.Text = MyBloc.Item("ACTIVER")
        Me.btn_Desactiver.Text = MyBloc.Item("DESACTIVER")
        Me.cmd_Valider.Text = MyBloc.Item("VALIDATE")

        Me.strNotValide = MyBloc.Item("NOTVALID")
    End Sub
    Private Sub MAJ_Fenetre_Expert()
        ' The disable button can be used only while InfoACB.lExpert is set.
        Me.btn_Desactiver.Enabled = InfoACB.lExpert
    End Sub
    ''' <summary>
    ''' Reloads the labels whenever visibility changes, so a language change made elsewhere shows up
    ''' when this page is shown again.
    ''' </summary>
    Private Sub MAJ_Langue(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged
        If Not lBuild Then GestionLangue(Frm_ConfigNEW.BlocLangues.Item(BALISE))
    End Sub
    Private Sub cmd_Valider_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Valider.Click
        TraitementSaisie()
    End Sub
    Private Sub MAJModeExpert()
        Frm_ConfigNEW.MAJModeExpert(False)
    End Sub
    Private Sub btn_Desactiver_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Desactiver.Click
        ' Clears the local flag, lets Frm_ConfigNEW apply the change, then refreshes the button
        ' state.
        Frm_ConfigNEW.lExpertLocal = False
        MAJModeExpert()
        MAJ_Fenetre_Expert()
    End Sub
    Private Sub txt_Expert_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txt_Expert.KeyDown
        If e.KeyCode = Keys.Enter Then
            TraitementSaisie()
        End If
    End Sub

    Private Sub TraitementSaisie()

        Dim lValide As Boolean = False
        Dim words As String()
        Dim Count As Integer
        DecomposeLine(Me.txt_Expert.Text, MyConst.SEPARATEURS_1, words, Count)
        If Count >= 2 Then
            ' Lengths are capped so Substring never asks for more characters than a token holds;
            ' for example, "expert" gives 4 and compares "EXPE", while "ex" gives 2 and compares
            ' "EX", which fails.
            Dim iCount2 As Integer = Math.Min(4, words(1).Length)
            Dim iCount4 As Integer = Math.Min(4, words(2).Length)
            Dim iCount2b As Integer = Math.Min(2, words(2).Length)
            If words(1).ToUpper.Substring(0, iCount2) = "EXPE" Then    'entrée spéciale.
                If words(2).ToUpper = "ACB+RD" Then
                    Frm_ConfigNEW.lExpertLocal = True
                    MAJModeExpert()
                    lValide = True
                ElseIf words(2).ToUpper.Substring(0, iCount2b) = "NO" Then
                    Frm_ConfigNEW.lExpertLocal = False
                    MAJModeExpert()
                    lValide = True
                End If
            End If
        End If

        ' The box is cleared whether or not the entry was accepted.
        Me.txt_Expert.Text = ""
        'entrée spéciale : expert r2d2
        If Not lValide Then
            ' Reached when the line has too few tokens or matches neither form.
            GestionErreursACB("Expert Mode", "", Me.strNotValide)
        End If

    End Sub

End Class
