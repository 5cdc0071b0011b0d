' Exercises calculation and form code. It covers the vibration class and comfort score, the JSON
' export of beam parameters, and saving a custom stud after the official list. Option, catalogue,
' cutting, deck and section forms are driven through their private members. Ctl reads a non-public
' instance property by name, which is how these tests reach designer controls. Champ is called
' with field names and Invoque with method names. Tests that change a shared path or option
' restore it in Finally.
Imports System.Reflection
Imports System.Windows.Forms
Imports LorlaZo

''' <summary>Vibration check, BIM parameters, stud editor and the option pages written for the program.</summary>
Public Class JobsTests

    ''' <summary>
    ''' Case one: f=7 and M=5000 expect class D, an RMS between 0.8 and 3.2, and comfort 1. Case
    ''' two: f=8 and M=16000 expect class C, an RMS between 0.2 and 0.8, and comfort 0.
    ''' </summary>
    <Theory>
    <InlineData(7.0, 5000.0, "D", 0.8, 3.2, 1)>
    <InlineData(8.0, 16000.0, "C", 0.2, 0.8, 0)>
    Public Sub HivossClassAndComfort(f As Double, M As Double, Attendu As String, RmsMin As Double, RmsMax As Double, Confort As Integer)
        Dim Beam As Cls_Beam = LitPoutre("composite")
        Beam.HivossParam.IndUsage = 4   ' office
        ' T starts as Nothing and ChargerValeursHivoss fills it before it is passed to the
        ' calculation.
        Dim T As Dictionary(Of Integer, Mod_Hivoss.strHivossTable) = Nothing
        Dim C As String = Nothing, Rms As Decimal
        Mod_Hivoss.ChargerValeursHivoss(T)
        ' f and M are converted to Decimal for the call, and the class letter and RMS come back
        ' through C and Rms.
        Mod_Hivoss.CalculMethodHivoss(T, 3D, CDec(f), CDec(M), C, Rms)
        Assert.Equal(Attendu, C)
        Assert.InRange(CDbl(Rms), RmsMin, RmsMax)
        ' The comfort score takes the beam, whose usage index was set to 4 above, together with
        ' the computed class.
        Assert.Equal(Confort, Mod_Hivoss.HivossConfortAssessment(Beam, C))
    End Sub

    <Fact>
    Public Sub GenereJsonHoldsTheSheetParameters()
        ' Json starts empty, GenereJSON writes into it, and it is reset before the second call.
        Dim Json As String = ""
        GenereJSON(LitPoutre("cellular"), Json)
        ' Each fragment is matched as literal text, including the single space after the colon, so
        ' a formatting change fails here even when the values are right.
        For Each Attendu As String In {"""Type"": 1", """L"": 6.5", """h"": 0.5", """d"": 0.4", """n0"": 11", """s"": 0.55", """Profiltop"": ""IPE 330""", """Composite"": false", """OpenType"": ""PoutrelleACB"""}
            Assert.Contains(Attendu, Json)
        Next
        ' The cellular beam, exported with Composite false, must not carry a concrete class.
        Assert.DoesNotContain("""ConcreteClass""", Json)
        Json = ""
        GenereJSON(LitPoutre("composite"), Json)
        Assert.Contains("""Composite"": true", Json)
    End Sub

    <Fact>
    Public Sub CustomStudSavedAndReadBack()
        Demarre()
        Dim Perso As String = FileACB.StudsPerso
        ' Redirects the custom-stud file into the test folder so the usual file is untouched;
        ' Finally restores the path.
        FileACB.StudsPerso = Path.Combine(Dossier, "ACB_StudsCustom.dtb")
        Try
            Dim Liste As New List(Of Cls_Connecteur), nPerso As Integer
            GetDataBaseStuds(Liste, False)
            ' Number of studs before the custom one is added, used to check that exactly one more
            ' comes back.
            Dim nOfficiels As Integer = Liste.Count
            ' 0.022 is expected back as PhiTige and 470 as fu, and lCustom marks the stud as
            ' user-defined.
            Liste.Add(New Cls_Connecteur("My stud 22x125", 0.125, 0.022, 0.035, 0.0105, 355, 470) With {.lCustom = True})
            Frm_EditGoujons.SauveBaseGoujons(FileACB.StudsPerso, Liste, nPerso)
            ' nPerso counts the custom entries written, and only the one flagged lCustom is
            ' expected.
            Assert.Equal(1, nPerso)
            Dim Relue As New List(Of Cls_Connecteur)
            GetDataBaseStuds(Relue, False)
            Assert.Equal(nOfficiels + 1, Relue.Count)
            ' The custom stud is expected last, after the official ones.
            Dim S As Cls_Connecteur = Relue.Last
            Assert.True(S.lCustom)
            Assert.Equal("My stud 22x125", S.Etiquette)
            Assert.Equal(0.022, S.PhiTige, 6)
            Assert.Equal(470.0, S.fu, 3)
            ' Saving again over an existing file must leave a Previous_ copy beside it.
            Frm_EditGoujons.SauveBaseGoujons(FileACB.StudsPerso, Relue, nPerso)
            Assert.True(File.Exists(Path.Combine(Dossier, "Previous_ACB_StudsCustom.dtb")))
        Finally
            FileACB.StudsPerso = Perso
        End Try
    End Sub

    ''' <summary>
    ''' Returns Object, so callers either late-bind (.Text, .Checked) or cast. An unknown name makes
    ''' GetProperty return Nothing, and GetValue then throws.
    ''' </summary>
    Private Shared Function Ctl(ByVal Page As Form, ByVal Nom As String) As Object
        Return Page.GetType.GetProperty(Nom, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Page)
    End Function

    <Fact>
    Public Sub CalculationOptionsPageStoresValidEntries()
        Demarre()
        ' Values typed in the page are checked on the default instance of the parent form.
        Dim Parent As Frm_OptionsCAL = LorlaZo.My.MyProject.Forms.Frm_OptionsCAL
        Using Page As New Frm_OptionsCAL_Calculs
            Ctl(Page, "txt_Eta").Text = "1.1"
            Assert.Equal(1.1, CDbl(Parent.LocalGeo_Eta), 6)
            ' 2 must be refused: the stored value stays 1.1 and SaisieOKF8 becomes false.
            Ctl(Page, "txt_Eta").Text = "2"
            Assert.Equal(1.1, CDbl(Parent.LocalGeo_Eta), 6)
            Assert.False(CBool(Parent.SaisieOKF8))
            ' Index 1 of the combo must map to the Actual method.
            Ctl(Page, "cmb_ShearOpenDef").SelectedIndex = 1
            Assert.Equal(Enu_ShearOpenDeflectionMethod.Actual, CType(Parent.LocalOpt_ShearOpenDeflectionMethod, Enu_ShearOpenDeflectionMethod))
        End Using
    End Sub

    <Fact>
    Public Sub FoldersPageStoresStartFolderChoice()
        Demarre()
        Dim Parent As Frm_ConfigNEW = LorlaZo.My.MyProject.Forms.Frm_ConfigNEW
        Using Page As New Frm_ConfigNEW_Repertoires
            ' Selecting Last clears lWorkDefautLocal and selecting Default sets it, so both
            ' directions are checked.
            Ctl(Page, "opt_Last").Checked = True
            Assert.False(Parent.lWorkDefautLocal)
            Ctl(Page, "opt_Default").Checked = True
            Assert.True(Parent.lWorkDefautLocal)
        End Using
    End Sub

    <Fact>
    Public Sub CatalogueListsSeriesAndProfiles()
        Demarre()
        Using F As New Frm_Catalogue
            ' Shown so that the load code fills the lists before they are read.
            F.Show()
            ' The series must appear in exactly this order.
            Assert.Equal({"IPE", "HEA", "HEB"}, F.lst_Series.Items.Cast(Of String).ToArray)
            ' Changing the selected series must refill the profile grid, whose first column holds
            ' the profile name.
            F.lst_Series.SelectedItem = "HEB"
            Assert.Contains(F.Grid_Profiles.Rows.Cast(Of DataGridViewRow), Function(r) CStr(r.Cells(0).Value) = "HE 300 B")
            F.Close()
        End Using
    End Sub

    <Fact>
    Public Sub TaperedLayoutWithEndPostImposedEndsOnThatPost()
        Dim Beam As Cls_Beam = LitPoutre("tapered")
        Using F As New Frm_DecoupeHVariable
            ' The nested enum is non-public, so its member is obtained by parsing its name through
            ' reflection.
            Dim FinImposee As Object = [Enum].Parse(GetType(Frm_DecoupeHVariable).GetNestedType("Enu_MontantExtremites", BindingFlags.NonPublic), "MontantExtremiteImpose")
            ' The Single arguments follow the method's parameter order, and the final one selects
            ' the imposed end post.
            Invoque(F, "GenereMyBeam", Beam, True, 0.6F, 0.6F, 0.3F, 0.5F, 0.6F, 0.25F, FinImposee)
            Dim Dernier As Cls_Ouverture = Beam.Ouvertures(Beam.Ouvertures.Count - 1)
            Assert.Equal(0.5, Dernier.Diametre, 6)
            ' Trace: with diameter 0.5 and end value 0.25, the last opening's centre plus its
            ' radius of 0.25 must equal PorteeH minus 0.25.
            Assert.Equal(Beam.PorteeH - 0.25, Dernier.xPos + Dernier.Diametre / 2, 4)
        End Using
    End Sub

    <Fact>
    Public Sub TaperedTeeCheckRejectsSpanWithNoOpening()
        Dim Beam As Cls_Beam = LitPoutre("tapered")
        Using F As New Frm_DecoupeHVariable
            ' These dimensions must be reported impossible, with the upper section taken from the
            ' tapered beam.
            Assert.False(F.CasEstPossibleTeConstant(0.4F, 0.4F, 0.6F, 0.5F, 0.6F, 0.6F, 0.03F, Beam.SectionSup))
        End Using
    End Sub

    <Fact>
    Public Sub TaperedDiameterBelowMinimumIsNotStored()
        LitPoutre("tapered")
        Using F As New Frm_DecoupeHVariable
            F.Show()
            ' Stored diameter before any typing; both bad entries below must leave it unchanged.
            Dim Origine As Double = CDbl(Champ(F, "DiaSOri").GetValue(F))
            Dim Boite As TextBox = CType(Ctl(F, "txt_SDiametreO"), TextBox)
            ' A non-numeric entry, and later the value 0.001, must each leave the stored diameter
            ' unchanged.
            Boite.Text = "abc"
            Assert.Equal(Origine, CDbl(Champ(F, "DiaSOri").GetValue(F)), 6)
            Boite.Text = "0.001"
            Assert.Equal(Origine, CDbl(Champ(F, "DiaSOri").GetValue(F)), 6)
            F.Close()
        End Using
    End Sub

    <Fact>
    Public Sub DeckEditorPaintsNothingWithNoProfileSelected()
        Demarre()
        Using F As New Frm_EditBacAcier
            F.Show()
            ' -1 means no deck profile is selected. The paint handler then runs on an off-screen
            ' 100x100 bitmap, and the test passes if nothing throws.
            Champ(F, "KeyBac").SetValue(F, -1)
            Dim Img As Control = CType(Ctl(F, "img_Bac"), Control)
            Using B As New Drawing.Bitmap(100, 100), G As Drawing.Graphics = Drawing.Graphics.FromImage(B)
                Invoque(F, "img_Bac_Paint", Img, New PaintEventArgs(G, New Drawing.Rectangle(0, 0, 100, 100)))
            End Using
            F.Close()
        End Using
    End Sub

    <Fact>
    Public Sub SectionProfileWithNoSteelShownCannotBeValidated()
        LitPoutre("cellular")
        ' The steel choice is a global option, so it is saved here and restored in Finally.
        Dim Choix As EnuChoiceAcier = OptionsDataBase.ChoiceSteel
        Using F As New Frm_SectionsNewBase
            F.Show()
            Try
                Dim Profils As DataGridView = CType(Ctl(F, "Grid_ProfilesSup"), DataGridView)
                Dim Catalogue As strucCatalogue = CType(Champ(F, "MyCatalogue").GetValue(F), strucCatalogue)
                ' The grid text is passed through NettoieNomProfil before it is used as a key into
                ' the selected series of the catalogue.
                Dim Profil As String = CStr(Invoque(F, "NettoieNomProfil", Profils(0, 1).Value.ToString))
                Dim Section As Cls_SectionNew = Catalogue.Series(CType(Ctl(F, "lst_GammeS"), ListBox).Text).Profiles(Profil)
                ' Clearing IndStandart leaves the profile with no standard steel, so with
                ' StandardSteelOnly no steel can be listed.
                Array.Clear(Section.IndStandart, 0, Section.IndStandart.Length)
                OptionsDataBase.ChoiceSteel = EnuChoiceAcier.StandardSteelOnly
                ' Moving the current cell to this row refreshes the steel grid. It must come out
                ' empty, with the validate button disabled.
                Profils.CurrentCell = Profils(0, 1)
                Assert.Equal(0, CType(Ctl(F, "GridAciers"), DataGridView).Rows.Count)
                Assert.False(CType(Ctl(F, "cmd_Valider"), Button).Enabled)
            Finally
                OptionsDataBase.ChoiceSteel = Choix
            End Try
            F.Close()
        End Using
    End Sub

End Class
