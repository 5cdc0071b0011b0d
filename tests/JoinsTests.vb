' Drives wizard, opening and load forms through their private handlers and checks the beam data
' they change. Gere calls a handler by name with the form as sender. NouvellePoutre starts the
' program and places a fresh beam at tabPoutres(iPoutreEnCours), and the forms are built without
' any beam argument. Several tests set the shared iComWnd before a form runs and read it
' afterwards to see which step the form chose next.
Imports System.Reflection
Imports System.Windows.Forms
Imports LorlaZo

' Issue 11 (parts joined): partial factors kept in the beam and its file, table mode writing each
' result file, the wizard ending after the combinations, and the filled-opening toggle. Forms are
' created but not shown; their Private handlers are run by reflection.
Public Class JoinsTests
    ''' <summary>
    ''' The form itself is the sender, so a test that needs a particular button as sender calls
    ''' Invoke directly, as Valide does below.
    ''' </summary>
    Private Shared Sub Gere(F As Form, Handler As String, e As EventArgs)
        F.GetType().GetMethod(Handler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(F, {F, e})
    End Sub

    Private Shared Function NouvellePoutre() As Cls_Beam
        Programme.Demarre()
        ' Overwrites whatever beam sits at iPoutreEnCours; the asserts then read the returned
        ' object.
        tabPoutres(iPoutreEnCours) = New Cls_Beam("B1")
        Return tabPoutres(iPoutreEnCours)
    End Function

    <Fact>
    Public Sub FacteursGardesDansPoutreEtFichier()
        Dim B As Cls_Beam = NouvellePoutre()
        ' Validation is expected to move iComWnd on to Combinaisons.
        iComWnd = Enu_Fenetre.CoefficientsPartiels   ' wizard step
        Using F As New Frm_GammaFactors()
            Gere(F, "Frm_GammaFactors_Load", EventArgs.Empty)
            ' Typed with a period: 1.100 and 0.60 must come back as 1.1 in GammaM0 and 0.6 in
            ' Chargements(1).Psi0.
            F.txt_GammaM0.Text = "1.100"
            F.txt_Q1Psi0.Text = "0.60"
            Gere(F, "cmd_Valider_Click", EventArgs.Empty)
        End Using
        Assert.Equal(Enu_Fenetre.Combinaisons, iComWnd)
        Assert.Equal(1.1, B.Gamma.GammaM0, 6)
        Assert.Equal(0.6, B.Chargements(1).Psi0, 6)
        ' After validation the beam must be flagged as not saved.
        Assert.False(B.DonneesSauvees)
        Dim Fichier As String = Path.Combine(Programme.Dossier, "Gamma.acb")
        B.SaveBeamInFile(Fichier)
        ' Read into a different beam, so the values can only come from the file.
        Dim Relue As New Cls_Beam("B2"), lOK As Boolean
        Relue.ReadBeamInFile(Fichier, lOK)
        Assert.Equal(1.1, Relue.Gamma.GammaM0, 6)
        Assert.Equal(0.6, Relue.Chargements(1).Psi0, 6)
    End Sub

    <Fact>
    Public Sub AssistantFiniApresCombinaisons()
        NouvellePoutre()
        Dim F As New Frm_LorlaZo()
        F.ToolStrip_Hivoss.Visible = False             ' vibrations not offered for this beam
        Dim lDialogue As Boolean
        Dim T As New Timer With {.Interval = 3000}    ' closes any modal window (error box) that would block
        AddHandler T.Tick, Sub()
                               For Each Fo As Form In Application.OpenForms.Cast(Of Form).ToList()
                                   ' Any modal window found counts as failure through lDialogue,
                                   ' and it is closed so GestionWizard can return.
                                   If Fo.Modal Then lDialogue = True : Fo.Close()
                               Next
                           End Sub
        T.Start()
        iComWnd = Enu_Fenetre.VibrationsHivoss         ' what the combinations window answers
        F.GestionWizard()
        T.Stop()
        Assert.False(lDialogue)                        ' chain ended, no "unknown index" error
    End Sub

    <Fact>
    Public Sub ClicDroitSurOuvertureLaRebouche()
        Dim B As Cls_Beam = NouvellePoutre()
        B.Ouvertures.Clear()
        B.Ouvertures.Add(0, New Cls_Ouverture(0.36, 2.0, 0.2))
        Dim P As strAffichage
        P.CRed = 100 : P.uOri = 10 : P.vOri = 300        ' (2, 0.2) is at pixel (210, 280), radius 18 px
        ' Trace: u = 10 + 100·2 = 210 and v = 300 − 100·0.2 = 280, with radius 0.36/2·100 = 18.
        ' The point (220, 290) is about 14 px away and inside the circle, while (230, 280) is 20
        ' px away and outside, hence -1.
        Assert.Equal(0, Frm_LorlaZo.IndiceOuvertureSouris(B, P, 220, 290))
        Assert.Equal(-1, Frm_LorlaZo.IndiceOuvertureSouris(B, P, 230, 280))
        Dim F As New Frm_LorlaZo()
        F.GetType().GetField("MyParAff", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(F, P)
        ' The move at (215, 275), about 7 px from the centre, selects the opening that the menu
        ' handler acts on.
        Gere(F, "img_Main_MouseMove", New MouseEventArgs(MouseButtons.None, 0, 215, 275, 0))
        ' Each click toggles the fill: the first closes the cell and the second opens it again.
        Gere(F, "MenuStripFilledCell_Click", EventArgs.Empty)
        Assert.Equal(Cls_Ouverture.Enu_Remplissage.CELLULEFERMEE, B.Ouvertures(0).Remplissage)
        Gere(F, "MenuStripFilledCell_Click", EventArgs.Empty)
        Assert.Equal(Cls_Ouverture.Enu_Remplissage.CELLULEOUVERTE, B.Ouvertures(0).Remplissage)
    End Sub

    <Fact>
    Public Sub RaidisseurModifieGardeLeDefautDesOuverturesSuivantes()
        Dim B As Cls_Beam = LitPoutre("lwo")                 ' opening 0 circular, 1 rectangular
        B.AjouterOuvertureRect(0.6, 0.4, 3.5)                 ' opening 2, default stiffener
        Assert.True(B.Ouvertures(2).Raidisseur.lDefault)
        iComWnd = Enu_Fenetre.Nulle
        Using F As New Frm_EtatOuverturesLWO_NEW()
            Gere(F, "Frm_EtatOuverturesLWO_NEW_Load", EventArgs.Empty)
            ' The hovered index is set directly to 1. The asserts expect Ouvertures(1) to take the
            ' new anchorage while Ouvertures(2) keeps its default.
            F.GetType().GetField("iCellMouseMove", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(F, 1)
            Gere(F, "img_Main_MouseClick", New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))   ' click on opening 2
            ' Built with GetStringInUnit so the text is in the current length unit; 0.1 must come
            ' back in aVs.
            F.txt_Ancrage.Text = GetStringInUnit(0.1, Enu_TypeVariable.Dimension, 4, 3, False)
            Gere(F, "cmd_Valider_Click", EventArgs.Empty)
        End Using
        Assert.Equal(0.1, B.Ouvertures(1).Raidisseur.aVs, 6)
        Assert.False(B.Ouvertures(1).Raidisseur.lDefault)
        Assert.True(B.Ouvertures(2).Raidisseur.lDefault)     ' not edited, stays default
    End Sub

    <Fact>
    Public Sub RaidisseursLWOValidesRendentLaSuiteAuAppelant()
        Assert.False(LitPoutre("lwo").EstPoutreMixte)        ' steel beam: Previous goes to the cut step
        ' Valide runs the form with an incoming step and returns the step the form leaves in
        ' iComWnd. lPrecedent picks which button becomes the sender.
        Dim Valide = Function(Appel As Enu_Fenetre, lPrecedent As Boolean) As Enu_Fenetre
                         iComWnd = Appel
                         Using F As New Frm_EtatOuverturesLWO_NEW()
                             Gere(F, "Frm_EtatOuverturesLWO_NEW_Load", EventArgs.Empty)
                             Dim Bouton As Button = If(lPrecedent, F.cmd_Precedent, F.cmd_Valider)
                             ' Called directly instead of through Gere so that the chosen button,
                             ' not the form, is the sender.
                             F.GetType().GetMethod("cmd_Valider_Click", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(F, {Bouton, EventArgs.Empty})
                         End Using
                         Return iComWnd
                     End Function
        Assert.Equal(Enu_Fenetre.Nulle, Valide(Enu_Fenetre.Nulle, False))                     ' OK from the toolbar
        Assert.Equal(Enu_Fenetre.Decoupe, Valide(Enu_Fenetre.Decoupe, True))                  ' wizard, Previous
        Assert.Equal(Enu_Fenetre.MaintienLateral, Valide(Enu_Fenetre.Decoupe, False))          ' wizard, Next
    End Sub

    <Fact>
    Public Sub BoutTapeDeChargeRepartieDevientSection()
        LitPoutre("cellular")
        Using F As New Frm_Charges()
            ' Returns the FieldInfo of a non-public instance field of Frm_Charges.
            Dim Champ = Function(Nom As String) GetType(Frm_Charges).GetField(Nom, BindingFlags.NonPublic Or BindingFlags.Instance)
            Gere(F, "Frm_Charges_Load", EventArgs.Empty)
            Gere(F, "GestionClickBtnMoment", EventArgs.Empty)            ' diagrams on
            Gere(F, "AjouterChargeLineique", EventArgs.Empty)            ' new load over the span
            Dim Portee As Double = CDbl(Champ("Portee").GetValue(F))
            ' 37 % of the span, converted to the display length unit and rounded to three
            ' decimals. For example, a span of 6.5 with a factor of 1 gives 2.405.
            Dim x As Double = Math.Round(0.37 * Portee / kUnitLongueur(indUnitLongueur), 3)
            Dim Boites() As TextBox = CType(Champ("tabTxt_Qx2Pos").GetValue(F), TextBox())
            Dim Charges As List(Of Cls_Chargement) = CType(Champ("MyCharges").GetValue(F), List(Of Cls_Chargement))
            Dim iCas As Integer = CInt(Champ("iCas").GetValue(F))
            ' The new load is the last one in the current case, and its right-end box has the same
            ' index.
            Dim Ind As Integer = Charges(iCas).DistributedLoads.Count - 1
            ' Pres checks whether any diagram cut lies within 0.001 of x converted back by
            ' kUnitLongueur.
            Dim Pres = Function() CType(Champ("xSection").GetValue(F), Double()).Any(Function(s) Math.Abs(s - x * kUnitLongueur(indUnitLongueur)) < 0.001)
            Assert.False(Pres())
            Boites(Ind).Text = x.ToString(Globalization.CultureInfo.InvariantCulture)   ' the user types the right end
            ' The typed end, converted back by kUnitLongueur, must become the load's xPos2.
            Assert.Equal(x * kUnitLongueur(indUnitLongueur), Charges(iCas).DistributedLoads(Ind).xPos2, 3)
            Assert.True(Pres())                                          ' the diagrams are cut there
        End Using
    End Sub
End Class
