' These tests check the calculation note as the program builds it for sample beams. Each one reads
' a sample into the current beam slot, runs Calcul, and builds the note with
' AAA_EditionNOTEdeCALCUL(False). It then reads MyNote through GetTitles or EcrireNote and
' disposes it only after the lines are copied out. Global settings such as
' OptionsLogiciel.lHiVossDispo and indUnitLongueur are changed for one test and reset in Finally,
' because every test shares them and runs one after another. Private routines of the note and of
' the deflection modules are reached by reflection.
Imports LorlaZo

''' <summary>The calculation note of a sample beam, as the toolbar button and the batch mode make it.</summary>
Public Class NoteTests

    <Fact>
    Public Sub NoteHasPagesAndChapterTitles()
        Dim Beam As Cls_Beam = LitPoutre("composite")
        Calcul(Beam)
        AAA_EditionNOTEdeCALCUL(False)
        ' GetTitles fills three parallel arrays (title, level and page) and sets n to the entry
        ' count; only the first n entries are read.
        Dim Titres() As String = Nothing, Niveaux() As Integer = Nothing, Pages() As Integer = Nothing, n As Integer
        MyNote.GetTitles(Titres, Niveaux, Pages, n)
        Assert.True(MyNote.NombrePages > 3)
        ' Indexes 0 to n - 1 are kept where the level is 1, so only chapter titles remain, not
        ' subheadings.
        Dim Chapitres As List(Of String) = Enumerable.Range(0, n).Where(Function(i) Niveaux(i) = 1).Select(Function(i) Titres(i)).ToList
        Assert.Contains("DESIGN DATA", Chapitres.Select(Function(c) c.ToUpper))
        Assert.True(Chapitres.Count >= 3)
        MyNote.Dispose()
    End Sub

    <Fact>
    Public Sub VibrationChapterWhenHivossApplies()
        Dim Beam As Cls_Beam = LitPoutre("composite")
        ' The beam's own flag and the program-wide option must both be on for the chapter to
        ' appear; the option is shared and is switched back off in Finally.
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

    <Fact>
    Public Sub VerticalTextIsDrawnInsideItsBox()
        Using Bmp As New System.Drawing.Bitmap(200, 200), Gr As System.Drawing.Graphics = System.Drawing.Graphics.FromImage(Bmp), MyFont As New System.Drawing.Font("Arial", 10)
            Gr.Clear(System.Drawing.Color.White)
            ' CRed = 1 leaves the coordinates unscaled, so the expected box can be worked out from
            ' pixel sizes.
            Dim ParAff As New strAffichage With {.CRed = 1}
            Mod_OutilsGraph.AddTexteVertical(Gr, System.Drawing.Brushes.Black, "123.4 mm", MyFont, 100, -100, ParAff, System.Windows.Forms.HorizontalAlignment.Center, VerticalAlignement.Middle)
            Dim Taille As System.Drawing.SizeF = Gr.MeasureString("123.4 mm", MyFont)
            ' The text is turned a quarter turn, so the measured height becomes the box width and
            ' the measured width its height, centred on (100, 100).
            Dim Boite As New System.Drawing.RectangleF(100 - Taille.Height / 2, 100 - Taille.Width / 2, Taille.Height, Taille.Width)
            Dim Dedans As Integer = 0, Dehors As Integer = 0
            For x As Integer = 0 To 199
                For y As Integer = 0 To 199
                    ' Any pixel darker than half brightness on the white background counts as ink;
                    ' its centre (x + 0.5, y + 0.5) is what gets tested against the box.
                    If Bmp.GetPixel(x, y).GetBrightness < 0.5 Then
                        If Boite.Contains(x + 0.5F, y + 0.5F) Then Dedans += 1 Else Dehors += 1
                    End If
                Next
            Next
            ' At least 20 inked pixels prove the text was drawn at all, and none outside proves
            ' its placement.
            Assert.True(Dedans > 20)
            Assert.Equal(0, Dehors)
        End Using
    End Sub

    <Fact>
    Public Sub LargestShearMayLieLeftOfTheFirstSection()
        ' Shear left and right of three sections, as the note's maxima search receives them.
        Dim Efforts(,) As Double = {{-40, 10}, {5, 5}, {30, 30}}
        ' kGauche starts at 1 so the test also proves the routine overwrites it with the side
        ' where the maximum lies.
        Dim Max As Double, iSection As Integer, kGauche As Integer = 1
        ' The maximum is taken by absolute value with its sign kept: |-40| beats 30, 10 and 5, so
        ' the result is -40 at section 0 on the left side (index 0).
        RechercheEffortMax(Efforts, 3, Max, iSection, kGauche)
        Assert.Equal(-40.0, Max)
        Assert.Equal(0, iSection)
        Assert.Equal(0, kGauche)
    End Sub

    <Fact>
    Public Sub InclinedTeePlasticModulusInCm3()
        Calcul(LitPoutre("cellular"))
        AAA_EditionNOTEdeCALCUL(False)
        Dim Lignes As New List(Of String)
        MyNote.EcrireNote(Lignes)
        MyNote.Dispose()
        Dim Debut As Integer = Lignes.FindIndex(Function(l) l.ToUpper.Contains("INCLINED TEE SECTIONS"))
        ' The first table row starting with "|0 " after the heading is split on bars.
        Dim Cellules() As String = Lignes.Skip(Debut).First(Function(l) l.Trim.StartsWith("|0 ")).Split("|"c)
        ' Length - 2 skips the last piece, which is empty when the row ends with a bar.
        Dim Wpl As Double = CDbl(Cellules(Cellules.Length - 2))
        Assert.InRange(Wpl, 13.0, 14.0)
    End Sub

    <Fact>
    Public Sub SlenderWebInBendingKeepsTheCalculationClass()
        ' IPE 600-like section in m with a 6 mm web (c/t = 85.7): class 3 in pure bending, psi = -1.
        Dim Args() As Object = {100000.0, 0.0, 0.3, 0.3, 0.22, 0.22, 0.019, 0.019, 0.006, 0.006, 0.024, 0.024, 355.0, 355.0, 1.0, False}
        Dim ClasseF As Integer, ClasseW As Integer
        ' The note is built first, so that MyNote exists while the private routine runs; Finally
        ' disposes it even when an assertion fails.
        Calcul(LitPoutre("cellular"))
        AAA_EditionNOTEdeCALCUL(False)
        Try
            Dim Classe As Object = GetType(Cls_Beam).Assembly.GetType("LorlaZo.Mod_NoteDeCalcul").GetMethod("EditionDetailClasseSectionBruteAcier", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).Invoke(Nothing, Args)
            Assert.Equal(3, ClasseSectionBrute(100000.0, 0.0, 0.3, 0.3, 0.22, 0.22, 0.019, 0.019, 0.006, 0.006, 0.024, 0.024, 355.0, 355.0, 1.0, False, ClasseF, ClasseW))
            Assert.Equal(3, CInt(Classe))
        Finally
            MyNote.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub LateralTorsionalSummaryGivesItsRestraint()
        Calcul(LitPoutre("lwo"))
        AAA_EditionNOTEdeCALCUL(False)
        Dim Lignes As New List(Of String)
        MyNote.EcrireNote(Lignes)
        MyNote.Dispose()
        ' The only segment runs between the restraints at the two ends, 0 and 8 m.
        Assert.Contains("x = 8.000 m", Lignes.First(Function(l) l.Contains("GLT,max")))
    End Sub

    <Fact>
    Public Sub CompositeOpenCellDeflectionCountsTheBottomTee()
        Dim Beam As Cls_Beam = LitPoutre("composite")
        Calcul(Beam)
        Dim Modules As New Cls_BeamModulesFleche
        Modules.ConstruireModulesMixte(Beam, False)
        Dim Drapeaux As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
        ' ConstruireModulesMixte fills the private list ModuleCm; its first entry is taken, and an
        ' empty list would throw here.
        Dim C As strucModuleCMixte = CType(GetType(Cls_BeamModulesFleche).GetField("ModuleCm", Drapeaux).GetValue(Modules), List(Of strucModuleCMixte))(0)
        ' The same moment at the opening and at the post and no shear leave only the axial terms
        ' of the two tees and of the slab.
        Dim Fleche As Double = CDbl(GetType(Cls_BeamModulesFleche).GetMethod("ParticipationModuleCMixte", Drapeaux).Invoke(Modules, New Object() {C, 1000.0, 1.0, 1000.0, 1.0, 0.0, 0.0}))
        ' With no shear, only the axial terms of the top tee, bottom tee and slab remain, each a
        ' coefficient times its squared factor, scaled by the 1000 passed as the moment.
        Dim Attendue As Double = (C.CoefTeAxialSup * C.kNmSup ^ 2 + C.CoefTeAxialInf * C.kNmInf ^ 2 + C.CoefSlabAxial * C.kNmDal ^ 2) * 1000.0
        ' A zero bottom-tee term would let the ratio pass without the bottom tee counting at all.
        Assert.True(C.CoefTeAxialInf * C.kNmInf ^ 2 > 0)
        ' The ratio is held within one part in a million, which allows for floating-point rounding
        ' only.
        Assert.InRange(Fleche / Attendue, 0.999999, 1.000001)
    End Sub

    <Fact>
    Public Sub LoadedAreaInTheChosenLengthUnit()
        Dim Beam As Cls_Beam = LitPoutre("cellular")
        ' A non-zero surface load on the first load case makes the note print the loaded-area
        ' line.
        Beam.Chargements(0).SurfacicF = 2000
        Calcul(Beam)
        Dim Lignes As New List(Of String)
        ' indUnitLongueur is global; index 1 is the unit under which the area must read in cm2,
        ' and it goes back to 0 in Finally.
        indUnitLongueur = 1
        Try
            AAA_EditionNOTEdeCALCUL(False)
            MyNote.EcrireNote(Lignes)
            MyNote.Dispose()
        Finally
            indUnitLongueur = 0
        End Try
        ' Vertical surface load: the top flange length times the loaded width, in cm2.
        Dim Aire As Double = Beam.LongueurSemelleSup * Beam.LargeurSurfacicLoad / 0.0001
        Assert.Contains("S = L d = " & Format(Aire, "0.0") & " cm2", Lignes.First(Function(l) l.Contains("S = L d")))
    End Sub

    ''' <summary>Two-slope beam with five openings, the largest one in the middle, and its note.</summary>
    Private Function NotePoutreDeuxPentesCinqOuvertures() As List(Of String)
        Demarre()
        Dim Fichier As String = CopieSample("tapered")
        ' The copied file is edited as text, so each key must match exactly with its padding; an
        ' unmatched pattern would leave the file unchanged without any error.
        File.WriteAllText(Fichier, File.ReadAllText(Fichier).Replace("   Type      = 2", "   Type      = 3").Replace("   LeftH     = 0.75000", "   LeftH     = 0.60000").Replace("   RightH    = 0.60000", "   RightH    = 0.75000").Replace("   BotLeftH  = 0.37500", "   BotLeftH  = 0.30000"))
        Dim lOK As Boolean
        tabPoutres(iPoutreEnCours) = New Cls_Beam("tapered")
        tabPoutres(iPoutreEnCours).ReadBeamInFile(Fichier, lOK)
        Assert.True(lOK)
        Dim Beam As Cls_Beam = tabPoutres(iPoutreEnCours)
        ' Only the first five openings stay; they are then placed 1 m apart from x = 1 m, with
        ' diameters rising to 0.5 m at the middle one.
        For i As Integer = 5 To 9 : Beam.Ouvertures.Remove(i) : Next
        Dim Diametres() As Double = {0.4, 0.45, 0.5, 0.45, 0.4}
        For i As Integer = 0 To 4
            Beam.Ouvertures(i).xPos = 1.0 + i
            Beam.Ouvertures(i).Diametre = Diametres(i)
        Next
        Calcul(Beam)
        AAA_EditionNOTEdeCALCUL(False)
        Dim Lignes As New List(Of String)
        MyNote.EcrireNote(Lignes)
        MyNote.Dispose()
        Return Lignes
    End Function

    <Fact>
    Public Sub TwoSlopeBeamWithFiveOpeningsChecksTheMiddleOneForSlenderness()
        ' 500 / 12 = 41.666..., printed rounded as 41.67.
        Dim Lignes As List(Of String) = NotePoutreDeuxPentesCinqOuvertures()
        ' Opening 3, 500 mm over the 12 mm web.
        Assert.Contains("= 41.67", Lignes.First(Function(l) l.Contains("Opening slenderness at opening 3")))
    End Sub

    <Fact>
    Public Sub TwoSlopeBeamRatioLinesNameTheirOpenings()
        Dim Lignes As List(Of String) = NotePoutreDeuxPentesCinqOuvertures()
        ' Openings are numbered from 1 in the note, so no ratio line may name opening 0.
        Assert.DoesNotContain(Lignes, Function(l) l.Contains("Ht / a0 at opening 0"))
        ' Opening 1 at x = 1 m: 0.65 m high for 0.40 m.
        Assert.Contains("= 1.63", Lignes.First(Function(l) l.Contains("Ht / a0 at opening 1 ")))
        ' The far reference opening is the middle one, as with 7 openings.
        Assert.Contains(Lignes, Function(l) l.Contains("Ht / a0 at opening 3 "))
    End Sub

End Class
