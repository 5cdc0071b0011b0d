Imports System.Windows.Forms

Public Class Frm_ConfigNEW_Unites

    ''' <summary>
    ''' Set while the page is being built so that filling the lists, and the selections made then,
    ''' do not write back to the parent window.
    ''' </summary>
    Private lBuild As Boolean
    Const BALISE As String = "OPTIONSUNITS"


    Private Sub Frm_OptionsUnites_Load(ByVal sender As Object, _
         ByVal e As System.EventArgs) Handles MyBase.Load

        ' The flag stays set through relabelling and list filling; the selection handlers and
        ' MAJ_Langue skip their work until it is cleared.
        lBuild = True
        GestionLangue(Frm_ConfigNEW.BlocLangues.Item(BALISE))
        InitialiseFenetre()
        lBuild = False

    End Sub

    Private Sub InitialiseFenetre()
        Frm_ConfigNEW.PositionnePanelFille(Panel1)
        RemplirListUnites()
    End Sub

    ''' <summary>
    ''' Each key is looked up with Dictionary.Item, so a language block missing one of these four
    ''' keys throws KeyNotFoundException.
    ''' </summary>
    Private Sub GestionLangue(ByVal MyBloc As Dictionary(Of String, String))
        etq_Units.Text = MyBloc.Item("UNITS")
        etq_UnitForces.Text = MyBloc.Item("FORCES")
        etq_Dimensions.Text = MyBloc.Item("DIMENSIONS")
        etq_UnitLongueur.Text = MyBloc.Item("LENGTHS")
    End Sub

    Private Sub RemplirListUnites()
        RemplirListUnites(lst_UnitDimensions, tabUnitLongueur, Frm_ConfigNEW.UnitIndDimensionsLocal)
        RemplirListUnites(lst_UnitLongueur, tabUnitLongueur, Frm_ConfigNEW.UnitIndLongueurLocal)
        RemplirListUnites(lst_UnitForces, tabUnitForces, Frm_ConfigNEW.UnitIndForcesLocal)
    End Sub

    ''' <summary>
    ''' Remplissage des listes de choix des unités. Selection de l'unité courante
    ''' </summary>
    ''' <param name="MyList">Liste à remplir (Controle type listBox)</param>
    ''' <param name="TabUnits">Tableau contenant le code des unites</param>
    ''' <param name="MyIndex">Unité courante (actual)</param>
    Private Sub RemplirListUnites(ByVal MyList As ListBox, ByVal TabUnits() As String, ByVal MyIndex As Integer)
        ' Clearing first keeps a list from holding duplicate entries if it is filled again.
        MyList.Items.Clear()
        Dim i As Integer

        ' GetUpperBound is inclusive: a three-code array adds items 0 to 2, and an empty array
        ' adds none.
        For i = 0 To TabUnits.GetUpperBound(0)
            MyList.Items.Add(TabUnits(i))
        Next
        ' MyIndex must lie between -1 and Count-1, or ListBox throws ArgumentOutOfRangeException;
        ' -1 leaves nothing selected, and 1 in a three-item list selects the second code.
        MyList.SelectedIndex = MyIndex
        MyList.Refresh()
    End Sub

    ''' <summary>
    ''' Relabels on every show or hide so a language chosen elsewhere in the parent takes effect
    ''' here.
    ''' </summary>
    Private Sub MAJ_Langue(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged
        If lBuild = False Then
            GestionLangue(Frm_ConfigNEW.BlocLangues.Item(BALISE))
        End If
    End Sub

    Private Sub lst_UnitDimensions_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lst_UnitDimensions.SelectedIndexChanged
        If lBuild Then Exit Sub
        ' Stores the position in the list, not the unit code.
        Frm_ConfigNEW.UnitIndDimensionsLocal = lst_UnitDimensions.SelectedIndex
    End Sub

    Private Sub lst_UnitForces_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lst_UnitForces.SelectedIndexChanged
        If lBuild Then Exit Sub
        Frm_ConfigNEW.UnitIndForcesLocal = lst_UnitForces.SelectedIndex
    End Sub

    Private Sub lst_UnitLongueur_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lst_UnitLongueur.SelectedIndexChanged
        If lBuild Then Exit Sub
        Frm_ConfigNEW.UnitIndLongueurLocal = lst_UnitLongueur.SelectedIndex
    End Sub
End Class
