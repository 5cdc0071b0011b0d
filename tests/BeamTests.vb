Imports System.Reflection
Imports LorlaZo

''' <summary>The sample beams through the program's file, calculation, batch and table jobs.</summary>
Public Class BeamTests

    <Theory>
    <InlineData("cellular", 1)>
    <InlineData("composite", 5)>
    <InlineData("lwo", 8)>
    <InlineData("tapered", 2)>
    Public Sub WhatIsSavedIsWhatIsRead(ByVal Nom As String, ByVal TypeAttendu As Short)
        Dim Beam As Cls_Beam = LitPoutre(Nom)
        Assert.Equal(TypeAttendu, Beam.Type)
        Dim Premier As String = Path.Combine(Dossier, Nom & "_1.acb"), Second As String = Path.Combine(Dossier, Nom & "_2.acb")
        Beam.SaveBeamInFile(Premier)
        Dim Relue As New Cls_Beam(Nom), lOK As Boolean
        Relue.ReadBeamInFile(Premier, lOK)
        Assert.True(lOK)
        Relue.SaveBeamInFile(Second)
        Assert.Equal(File.ReadAllLines(Premier), File.ReadAllLines(Second))
    End Sub

    <Fact>
    Public Sub FractionalLoadsAreReadBackAsEntered()
        Dim Beam As Cls_Beam = LitPoutre("cellular")
        Beam.Chargements(1).DistributedLoads(0).ForceQ1 = 2500.4
        Beam.Chargements(1).PonctualLoads.Add(New Cls_Force(1200.6, 2.0))
        Dim Fichier As String = Path.Combine(Dossier, "fraction.acb")
        Beam.SaveBeamInFile(Fichier)
        Dim Relue As New Cls_Beam("fraction"), lOK As Boolean
        Relue.ReadBeamInFile(Fichier, lOK)
        Assert.True(lOK)
        Assert.Equal(2500.4, Relue.Chargements(1).DistributedLoads(0).ForceQ1, 3)
        Assert.Equal(1200.6, Relue.Chargements(1).PonctualLoads(0).Force, 3)
    End Sub

    <Fact>
    Public Sub OldCatalogueSteelIsSavedAndReadBack()
        Demarre()
        InitialiseCatalogue(NomFichierBaseSection())
        OptionsDataBase.lNewBase = False
        Try
            ' As the old catalogue's section window and the .clb import set them.
            Dim Beam As New Cls_Beam("old"), Fichier As String = Path.Combine(Dossier, "old.acb")
            Beam.SectionSup.Acier.Nuance = "S460"
            Beam.SectionInf.Acier.Nuance = "S355"
            Beam.SaveBeamInFile(Fichier)
            Assert.Contains("   Base      = Old", File.ReadAllLines(Fichier))
            OptionsDataBase.lNewBase = True
            Dim Relue As New Cls_Beam("old"), lOK As Boolean
            Relue.ReadBeamInFile(Fichier, lOK)
            Assert.True(lOK)
            Assert.Equal(460, Relue.SectionSup.LimiteFy(Relue.lNewBase), 3)
            Assert.Equal(355, Relue.SectionInf.LimiteFy(Relue.lNewBase), 3)
        Finally
            OptionsDataBase.lNewBase = True
        End Try
    End Sub

    <Fact>
    Public Sub NewCurvedBeamHasAMinimumRadius()
        Demarre()
        ' As File > New makes a curved beam with the defaults (IPE 330, R = 28 m).
        Dim Beam As New Cls_Beam("curved")
        InitialisePoutre(Beam, 4, Cls_Beam.Enu_Supports.BiAppuyee, Cls_Beam.Enu_ConfigurationHVariable.AxeNeutreHorinzontal, Cls_Beam.Enu_TypeDecoupe.PoutrelleACB, False)
        Assert.InRange(Beam.RayMini, 20.0, Beam.RayCourbe)
    End Sub

    <Fact>
    Public Sub ImportedGradeIsSavedInTheNewDatabase()
        Demarre()
        Assert.True(OptionsDataBase.lNewBase)
        ' An old .clb beam (version 2.5, lines in the importer's fixed order, lengths in cm, no
        ' loads) with chords in S460, which is not the default grade: IPE 330 above, and below
        ' IPE 333, which the profile database lacks, so it becomes a user section.
        Dim Lignes As New List(Of String) From {"PriroNor Cellular Beams - v2.50", "-", "-", "-", "new", "-", "-", "-",
            "1.35", "1.5", "1.0", "1.0", "-", "1.5", "-", "1.25", "650", "100", "100", "40", "15", "30", "50", "11", "0"}
        Lignes.AddRange(Enumerable.Repeat("0", 11))
        Lignes.AddRange({"12.5", "1.5", "1"})
        For Each Profil As String In {"IPE 330", "IPE 333"} : Lignes.AddRange({"-", "IPE", Profil, "S460", "1", "33 16 1.15 0.75 1.8 0"}) : Next
        Lignes.AddRange({"-", "0", "2", "-", "-", "-"})
        For i As Integer = 1 To 3 : Lignes.AddRange({"-", "0", "0", "0", "0", "0", "0", "0"}) : Next
        Lignes.AddRange({"-", "0", "-", "0"})
        Dim Fichier As String = Path.Combine(Dossier, "new.clb")
        File.WriteAllLines(Fichier, Lignes)
        Dim Beam As New Cls_Beam("new"), lOK As Boolean
        Dim T As New System.Windows.Forms.Timer With {.Interval = 500}    ' closes the import's message boxes
        AddHandler T.Tick, Sub()
                               For Each Fo As System.Windows.Forms.Form In System.Windows.Forms.Application.OpenForms.Cast(Of System.Windows.Forms.Form).ToList()
                                   If Fo.Modal Then Fo.Close()
                               Next
                           End Sub
        T.Start()
        ImportBeamCLB(Beam, Fichier, lOK)
        T.Stop()
        Assert.True(lOK)
        Assert.Equal(460, Beam.SectionInf.LimiteFy(True), 3)
        Assert.Equal("EN 10025", Beam.SectionSup.AcierNew.NormeProduit)
        Beam.SaveBeamInFile(Beam.FileName)
        Dim Lues() As String = File.ReadAllLines(Beam.FileName)
        Assert.Contains("   Base      = New", Lues)
        Assert.Equal(1, Lues.Count(Function(l) l = "   Grade     = S460"))
        Dim Relue As New Cls_Beam("new")
        Relue.ReadBeamInFile(Beam.FileName, lOK)
        Assert.True(lOK)
        Assert.False(Relue.SectionSup.lUser)
        Assert.True(Relue.SectionInf.lUser)
        Assert.Equal(460, Relue.SectionSup.LimiteFy(Relue.lNewBase), 3)
        Assert.Equal(460, Relue.SectionInf.LimiteFy(Relue.lNewBase), 3)
    End Sub

    <Theory>
    <InlineData("cellular")>
    <InlineData("composite")>
    <InlineData("lwo")>
    <InlineData("tapered")>
    Public Sub HeavierLoadsGiveLargerRatios(ByVal Nom As String)
        Dim Beam As Cls_Beam = LitPoutre(Nom)
        Calcul(Beam)
        Dim Ratio As Double = RatioMax(Beam)
        Assert.InRange(Ratio, 0.01, 5)
        Dim q As Cls_ForceRepartie = Beam.Chargements(1).DistributedLoads(0)
        q.ForceQ1 *= 2 : q.ForceQ2 *= 2
        Calcul(Beam)
        Assert.True(RatioMax(Beam) > Ratio * 1.2)
        ' The permanent load follows the self-weight, which the program keeps first in case G.
        Ratio = RatioMax(Beam)
        Dim g As Cls_ForceRepartie = Beam.Chargements(0).DistributedLoads(1)
        g.ForceQ1 *= 3 : g.ForceQ2 *= 3
        Calcul(Beam)
        Assert.True(RatioMax(Beam) > Ratio * 1.05)
    End Sub

    <Fact>
    Public Sub BatchModeWritesTheResult()
        Dim Fichier As String = CopieSample("cellular")
        Assert.Equal(0, LanceProgramme("""\BATCH"" " & Fichier, Dossier))
        Dim Res As String = File.ReadAllText(Path.ChangeExtension(Fichier, ".res"))
        Assert.Contains("#SYNTHESIS", Res)
        Assert.Contains("    GM = ", Res)
        Assert.Contains("CALCULATION NOTE", Res)
    End Sub

    <Fact>
    Public Sub TableModeWritesEachResult()
        For Each Nom As String In {"cellular", "composite", "tapered"}
            File.Delete(Path.ChangeExtension(CopieSample(Nom), ".acr"))
        Next
        File.Copy(Path.Combine(Samples, "table.ins"), Path.Combine(Dossier, "table.ins"), True)
        Assert.Equal(0, LanceProgramme("""\TABLE"" table.ins", Dossier))
        For Each Nom As String In {"cellular", "composite", "tapered"}
            Dim Resultat() As String = File.ReadAllLines(Path.Combine(Dossier, Nom & ".acr"))
            Assert.Contains(Resultat, Function(L) L.StartsWith(" QMax = "))
            Assert.Contains(Resultat, Function(L) L.StartsWith(" Critere = "))
        Next
    End Sub

    <Fact>
    Public Sub TeePlasticMomentWithTheAxisInTheWeb()
        ' Welded tee 100x10 flange, 10 web, 300 deep, S235: the plastic axis lies 105 from the
        ' flange face, so Mpl = 235e6 * (1000e-6*0.100 + 950e-6*0.0475 + 1950e-6*0.0975).
        Dim Te As New Cls_Section("", "", 0.6, 0.1, 0.01, 0.01, 0, 0, 0)
        Assert.Equal(78783.75, Te.MomentPlastiqueTe(0.3, 0, 0, 235, 235, 235), 2)
    End Sub

    <Fact>
    Public Sub RolledSectionPlasticModulus()
        ' IPE 300: 628.4 cm3 in the catalogues.
        Dim Ipe As New Cls_Section("IPE", "IPE 300", 0.3, 0.15, 0.0107, 0.0071, 0.015, 0, 0)
        Assert.Equal(628.4, Ipe.ModulePlastiqueYYProfile * 1000000.0, 1)
    End Sub

    <Fact>
    Public Sub CompositeElasticAxisInTheSlabOnlyCountsCompressedConcrete()
        ' IPE 300 with a 3 m by 150 mm slab on top and n = 6: the elastic axis lies in the slab, at
        ' the depth x where the compressed concrete balances the steel, b/n*x^2/2 = As*(0.45 - x - 0.15).
        Dim Ipe As New Cls_Section("IPE", "IPE 300", 0.3, 0.15, 0.0107, 0.0071, 0.015, 0, 0)
        Dim As_ As Double = Ipe.AireProfile, bn As Double = 3 / 6
        Dim x As Double = (-As_ + Math.Sqrt(As_ * As_ + 2 * bn * As_ * 0.3)) / bn
        Dim Aire, Inertie, zG As Double
        ProprietesElastiquesSectionMixte(0.15, 0.15, 0.15, 0.15, 0.0107, 0.0107, 0.0071, 0.0071, 0.015, 0.015, 3, 0.15, 0, 6, 1000, Aire, Inertie, zG)
        Assert.Equal(0.45 - x, zG, 4)
        Assert.Equal(As_ + bn * x, Aire, 5)
    End Sub

    ''' <summary>The composite sample with two isolated openings (type 9), as the current beam.</summary>
    Private Function LitPoutreLwoMixte() As Cls_Beam
        Demarre()
        Dim Lignes As New List(Of String), Saute As Boolean
        For Each L As String In File.ReadAllLines(Path.Combine(Samples, "composite.acb"))
            If L.StartsWith("BLOCK CUTTING") Then
                Saute = True
                Lignes.AddRange({"BLOCK CELLS", "   Ring      = 0.12500 x 0.01500", "   Sring     = S235",
                                 "   Cell no 0 = Normal = X = 1.50000 = Y = 0.25000 = Phi = 0.30000",
                                 "   Cell no 1 = Normal = X = 5.00000 = Y = 0.25000 = Phi = 0.30000", ""})
            ElseIf L.StartsWith("BLOCK SLAB") Then
                Saute = False
            End If
            If Not Saute Then Lignes.Add(L.Replace("Type      = 5", "Type      = 9").Replace("Cutting   = ACB", "Cutting   = LWO"))
        Next
        Dim Fichier As String = Path.Combine(Dossier, "lwomixte.acb"), lOK As Boolean
        File.WriteAllLines(Fichier, Lignes)
        tabPoutres(iPoutreEnCours) = New Cls_Beam("lwomixte")
        tabPoutres(iPoutreEnCours).ReadBeamInFile(Fichier, lOK)
        Assert.True(lOK)
        Return tabPoutres(iPoutreEnCours)
    End Function

    <Fact>
    Public Sub CompositeLwoServiceDeflectionAddsTheLiveLoad()
        ' The composite sample with two isolated openings, as the deflection window shows it.
        LitPoutreLwoMixte()
        Using F As New Frm_ResultatFleche()
            Dim Drapeaux As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance
            F.GetType().GetMethod("Frm_ResultatFleche_Load", Drapeaux).Invoke(F, {F, EventArgs.Empty})
            Dim Cas(,) As Double = F.GetType().GetField("FlechesCasElem", Drapeaux).GetValue(F)
            Dim Combi(,) As Double = F.GetType().GetField("FlechesCombi", Drapeaux).GetValue(F)
            Dim s As Integer = Cas.GetLength(1) \ 2
            ' Unpropped slab: rows are casting, the rest of G, then Q1; rule 1 is G + Q1.
            Assert.True(Cas(2, s) > 0)
            Assert.Equal(Cas(0, s) + Cas(1, s) + Cas(2, s), Combi(0, s), 9)
        End Using
    End Sub

    <Fact>
    Public Sub RingGradeChosenForStiffenedOpeningsIsKept()
        Dim Beam As Cls_Beam = LitPoutre("cellular")
        Beam.Ouvertures(0).Remplissage = Cls_Ouverture.Enu_Remplissage.CELLULERAIDIE
        iComWnd = Enu_Fenetre.Nulle
        Using F As New Frm_EtatCellules()
            F.GetType().GetMethod("Frm_CellulesNew_Load", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(F, {F, EventArgs.Empty})
            F.cmb_Nuance.Text = "S355"
            F.GetType().GetMethod("TransfertSaisie", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(F, Nothing)
        End Using
        Assert.Equal("S355", Beam.RingNuance)
    End Sub

    <Fact>
    Public Sub LwoGrossTorsionConstantMatchesTheProfile()
        Dim Beam As Cls_Beam = LitPoutre("lwo")
        ' IPE 600: the plate sums with fillet junctions give about 165 cm4 both ways.
        Dim It As Double = Mod_ProprietesSectionsLWO.InertieTorsionLWOSectionBrute(Beam.SectionSup)
        Assert.InRange(It / Beam.SectionSup.InertieTorsionProfile, 0.97, 1.03)
    End Sub

    <Fact>
    Public Sub ChordCriticalMomentMatchesTheBeamFormula()
        Demarre()
        ' The chord formula is the beam one with k = 0.5 and kw = 1, C1 = 1 and no load height.
        Dim L As Double = 1.2, Iz As Double = 0.000002, It As Double = 0.0000001, Iw As Double = 0.00000001
        Dim Mcr As Double = Mod_VerificationsLWO.MomentCritiqueLT(L, Iz, It, Iw)
        Assert.Equal(1, Mcr / Mod_VerificationsLWO.MomentCritiqueDeversementLWO(Iz, Iw, It, 1, 0, L / 2, 0.5, 1, 0), 6)
    End Sub

    <Fact>
    Public Sub StiffenedChordWarpingJoinsFlangeAndStiffener()
        ' 100 mm tee of an IPE 600 with 12 mm stiffeners: flange 1686 cm4 of Iz = 2365 cm4, 76 mm
        ' from the stiffeners, so Iw = 1686 (2365 - 1686) / 2365 7.6^2, about 28000 cm6.
        Dim Iw As Double = Mod_VerificationsLWO.InertieGauchissementTeRaidi(0.00002365, 0.1, 0.22, 0.019, 0.012)
        Assert.InRange(Iw * 1000000000000.0, 27900, 28100)
    End Sub

    <Fact>
    Public Sub LwoSlenderWebInPureBendingIsClassThree()
        Dim Beam As Cls_Beam = LitPoutre("lwo")
        ' IPE 600 with a 4.5 mm web in S235: c/t about 114, above the class 2 limit of 83 but
        ' below 124, the class 3 limit for the stress ratio -1 of pure bending.
        Dim Section As New Cls_Section(Beam.SectionSup) With {.Tw = 0.0045}
        Dim ClasseF, ClasseW As Integer
        Mod_ProprietesSectionsLWO.ClasseSectionBruteProf(100000, 0, Section, 235, 1, False, ClasseF, ClasseW)
        Assert.Equal(3, ClasseW)
    End Sub

    <Fact>
    Public Sub ImposedYieldOfAGradeKeepsThatGrade()
        Demarre()
        Dim Acier As New Cls_Acier With {.Fy = 355, .lFyImpose = True}
        Dim Beam As New Cls_Beam("grade")
        Beam.ConvertirEnNuanceAcier(Acier)
        Assert.Equal("S355", Acier.Nuance)
    End Sub

    <Fact>
    Public Sub WebPostOfABeamWithOneOpening()
        Dim Beam As Cls_Beam = LitPoutre("cellular")
        For k As Integer = Beam.Ouvertures.Count - 1 To 1 Step -1
            Beam.Ouvertures.Remove(k)
        Next
        Assert.Equal(0.0, Beam.LargeurMontant(True))
        Assert.Equal(0.0, Beam.LargeurMontant(False))
    End Sub

    <Fact>
    Public Sub ServiceTableIsNotReadAsUltimate()
        Dim Fichier As String = Path.Combine(Dossier, "tables.acb")
        File.Copy(CopieSample("cellular"), Fichier, True)
        File.AppendAllLines(Fichier, {"BLOCK INTERNAL FORCES",
            "   TABLE = ULS = T1 = 2", "   POINT = X = 0.0 = M = 0 = V = 10", "   POINT = X = 6.5 = M = 0 = V = -10",
            "   TABLE = ELS = T2 = 2", "   POINT = X = 0.0 = M = 0 = V = 5", "   POINT = X = 6.5 = M = 0 = V = -5"})
        Dim Beam As New Cls_Beam("tables"), lOK As Boolean
        Beam.ReadBeamInFile(Fichier, lOK)
        Assert.True(lOK)
        Assert.Equal(2, Beam.TabMVinterne.Count)
        Assert.True(Beam.TabMVinterne(0).lELU)
        Assert.False(Beam.TabMVinterne(1).lELU)
    End Sub

    <Fact>
    Public Sub CompositeLwoGrossSectionsCheckBendingWithShear()
        Dim Beam As Cls_Beam = LitPoutreLwoMixte()
        Dim lExpert As Boolean = InfoACB.lExpert
        InfoACB.lExpert = True    ' lets the made-up beam out of the original scope through
        Try
            Calcul(Beam)
        Finally
            InfoACB.lExpert = lExpert
        End Try
        Dim V As struc_VerificationsLWO = Beam.VerificationsLWO(0)
        Assert.True(V.ELU_BrutM.RatioMax > 0)
        ' Up to half the plastic shear resistance the interaction ratio is the bending one.
        For iSec As Integer = 0 To Beam.nSec - 1
            If Beam.tSec(iSec) <> Cls_Beam.Enu_TypeSection.Ouverture AndAlso V.ELU_BrutV.TabRatio(0, iSec) <= 0.5 Then
                Assert.Equal(V.ELU_BrutM.TabRatio(0, iSec), V.ELU_BrutMV.TabRatio(0, iSec))
            End If
        Next
        Assert.True(V.ELU_BrutMV.RatioMax >= V.ELU_BrutM.RatioMax)
    End Sub

    <Theory>
    <InlineData("cellular")>
    <InlineData("tapered")>
    Public Sub ImposedTemperatureReducesWebPostShear(ByVal Nom As String)
        Dim Beam As Cls_Beam = LitPoutre(Nom)
        Dim lExpert As Boolean = InfoACB.lExpert, lReduction As Boolean = OptionsLogiciel.lImposeReduction, Temperature As Double = OptionsLogiciel.ImposedTemp
        InfoACB.lExpert = True
        Try
            OptionsLogiciel.lImposeReduction = False
            Calcul(Beam)
            Dim Froid As Double = Beam.Verifications(0).ELUCisaillementMontant
            Assert.True(Froid > 0)
            ' At 500 degrees fy is reduced by ky = 0.78, with the fire partial factor, as in the
            ' other checks of the beam.
            OptionsLogiciel.lImposeReduction = True : OptionsLogiciel.ImposedTemp = 500
            Calcul(Beam)
            Assert.Equal(Froid * Beam.Gamma.GammaMFeu / Beam.Gamma.GammaM0 / ReductionFy(500), Beam.Verifications(0).ELUCisaillementMontant, 6)
        Finally
            InfoACB.lExpert = lExpert : OptionsLogiciel.lImposeReduction = lReduction : OptionsLogiciel.ImposedTemp = Temperature
        End Try
    End Sub

End Class
