Imports LorlaZo

''' <summary>The calculation note of a sample beam, as the toolbar button and the batch mode make it.</summary>
Public Class NoteTests

    <Fact>
    Public Sub NoteHasPagesAndChapterTitles()
        Dim Beam As Cls_Beam = LitPoutre("composite")
        Calcul(Beam)
        AAA_EditionNOTEdeCALCUL(False)
        Dim Titres() As String = Nothing, Niveaux() As Integer = Nothing, Pages() As Integer = Nothing, n As Integer
        MyNote.GetTitles(Titres, Niveaux, Pages, n)
        Assert.True(MyNote.NombrePages > 3)
        Dim Chapitres As List(Of String) = Enumerable.Range(0, n).Where(Function(i) Niveaux(i) = 1).Select(Function(i) Titres(i)).ToList
        Assert.Contains("DESIGN DATA", Chapitres.Select(Function(c) c.ToUpper))
        Assert.True(Chapitres.Count >= 3)
        MyNote.Dispose()
    End Sub

    <Fact>
    Public Sub VibrationChapterWhenHivossApplies()
        Dim Beam As Cls_Beam = LitPoutre("composite")
        Beam.HivossParam.lApplyMethod = True
        OptionsLogiciel.lHiVossDispo = True
        Try
            Calcul(Beam)
            AAA_EditionNOTEdeCALCUL(False)
            Dim Lignes As New List(Of String)
            MyNote.EcrireNote(Lignes)
            MyNote.Dispose()
            Assert.Contains(Lignes, Function(l) l.ToUpper.Contains("FLOOR VIBRATIONS"))
            Assert.Contains(Lignes, Function(l) l.Contains("OS-RMS"))
        Finally
            OptionsLogiciel.lHiVossDispo = False
        End Try
    End Sub

End Class
