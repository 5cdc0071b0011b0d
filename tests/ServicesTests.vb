' These tests cover the web update check, the base download and the BIM export, run against a
' local Python service. They also drive the lateral restraint window on a curved beam through its
' private handlers, and check slab transfer change flags and number formatting. The service
' address in MyConst.URLSERVICESWEB and the current beam slot are shared state: the address is
' restored in Finally, and each curved-beam test rebuilds the beam before reading its angle.
Imports LorlaZo

''' <summary>The update check and the BIM export against the stand-in service, and without it.</summary>
Public Class ServicesTests

    Private Shared Function LanceService(ByVal Port As Integer) As Process
        ' Four levels up from the output folder is where the services script is found.
        Dim Depot As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", ".."))
        Dim P As Process = Process.Start(New ProcessStartInfo("python3", "stubs/services.py --port " & Port & " --program 9.9.9") With {.UseShellExecute = False, .WorkingDirectory = Depot})
        ' A fixed 1.5 s wait gives the process time to start listening before any request is made.
        Threading.Thread.Sleep(1500)
        Return P
    End Function

    <Fact>
    Public Sub UpdateCheckAndBimExport()
        Dim Beam As Cls_Beam = LitPoutre("cellular")
        Dim Adresse As String = MyConst.URLSERVICESWEB
        MyConst.URLSERVICESWEB = "http://127.0.0.1:8799/"
        Dim Service As Process = Nothing
        Try
            ' With nothing listening yet, the check must report False; it must then succeed once
            ' the service runs.
            Assert.False(InterrogeServiceMAJ())
            Service = LanceService(8799)
            Assert.True(InterrogeServiceMAJ())
            ' The service announces program version 9.9.9, so the web program must compare as
            ' newer.
            Assert.True(ProgrammeWebPlusRecent())
            Assert.True(TelechargeBasesWeb())
            ' The downloaded steel base must match the local one in size.
            Assert.Equal(New FileInfo(FileACB.SteelsNew).Length, New FileInfo(FileACB.SteelsNewWeb).Length)
            ' WorkData points at the test folder so that exactly one .ifc file lands there; Single
            ' fails on none or several.
            RepACB.WorkData = Dossier
            LorlaZo.My.MyProject.Forms.Frm_ExportBIM.MyFormat = 1
            LancerExportBIM()
            Dim Ifc As String = Directory.GetFiles(Dossier, "*.ifc").Single
            Assert.Contains("IFCBEAM", File.ReadAllText(Ifc).ToUpper)
        Finally
            MyConst.URLSERVICESWEB = Adresse
            If Service IsNot Nothing Then Service.Kill()
        End Try
    End Sub

    ''' <summary>
    ''' Restraint window on the curved template (radius 28, span 6.5) with four evenly spread
    ''' sections; spacing k is opened as a user would and Valeur (m) typed and validated.
    ''' Returns the section angles.
    ''' </summary>
    Private Shared Function CoteCourbe(ByVal lGauche As Boolean, ByVal k As Integer, ByVal Valeur As Double) As Double()
        Demarre()
        tabPoutres(iPoutreEnCours) = New Cls_Beam("C")
        ' Four sections are spread evenly over the curved span, at angles -A/2, -A/6, A/6 and A/2
        ' for a total angle A.
        InitialisePoutre(tabPoutres(iPoutreEnCours), 4, Cls_Beam.Enu_Supports.BiAppuyee, Cls_Beam.Enu_ConfigurationHVariable.AxeNeutreHorinzontal, Cls_Beam.Enu_TypeDecoupe.PoutrelleACB, False)
        With tabPoutres(iPoutreEnCours).MaintienLateral
            .lContinu = False
            .AjouteMaintien()
            .AjouteMaintien()
        End With
        ' The form's private handlers are called directly, with its fields set as a mouse click on
        ' the label of spacing k would leave them.
        iComWnd = Enu_Fenetre.Nulle
        Using F As New Frm_MaintienLateral()
            Invoque(F, "Frm_MaintienLateral_Load", F, EventArgs.Empty)
            Champ(F, "lReferenceG").SetValue(F, lGauche)
            Champ(F, "iCompM").SetValue(F, CShort(-1))
            Champ(F, "iCotation").SetValue(F, k)                   ' mouse on the label of spacing k
            Champ(F, "xCotations").SetValue(F, New Single(1) {})
            Invoque(F, "img_Main_MouseDown", F, New Windows.Forms.MouseEventArgs(Windows.Forms.MouseButtons.Left, 1, 0, 0, 0))
            ' The value in metres is divided by the current unit factor, so the box holds it as
            ' the user would type it; Chr(13) then validates it.
            F.txt_Cotation.Text = (Valeur / kUnitLongueur(indUnitLongueur)).ToString(Globalization.CultureInfo.InvariantCulture)
            Invoque(F, "txt_Cotation_KeyPress", F, New Windows.Forms.KeyPressEventArgs(Chr(13)))
            ' The result is the form's local restraint copy, MaintienLocal.
            Return CType(Champ(F, "MaintienLocal").GetValue(F), Cls_MaintienLateral).xSections
        End Using
    End Function

    <Fact>
    Public Sub CoteCourbeGaucheLaisseLesSectionsEloignees()
        Dim x() As Double = CoteCourbe(True, 0, 1.5)             ' sections 1 and 2 stay 2.1 m apart
        Dim A As Double = tabPoutres(iPoutreEnCours).AnglePoutreCourbe
        ' 1.5 m of arc at radius 28 is 1.5 / 28 rad from the left end at -A/2, while section 2
        ' keeps its spot at A/6.
        Assert.Equal(-A / 2 + 1.5 / 28, x(1), 9)
        Assert.Equal(A / 6, x(2), 9)
    End Sub

    <Fact>
    Public Sub CoteCourbeGaucheBorneeParLAppui()
        Dim x() As Double = CoteCourbe(True, 0, 8.0)             ' more than the 6.5 m arc
        Dim A As Double = tabPoutres(iPoutreEnCours).AnglePoutreCourbe
        ' An 8 m spacing exceeds the arc, so the evenly spread angles -A/6 and A/2 stay as they
        ' were.
        Assert.Equal(-A / 6, x(1), 9)                            ' refused, nothing moves
        Assert.Equal(A / 2, x(3), 9)
    End Sub

    <Fact>
    Public Sub CoteCourbeDroiteRepartitLesSectionsPrecedentes()
        Dim x() As Double = CoteCourbe(False, 1, 5.0)            ' section 2 moves left of section 1
        Dim A As Double = tabPoutres(iPoutreEnCours).AnglePoutreCourbe
        ' Measured from the right end at A/2, section 2 moves to A/2 - 5 / 28, and section 1 is
        ' re-spread midway between sections 0 and 2.
        Assert.Equal(A / 2 - 5.0 / 28, x(2), 9)
        Assert.Equal((x(0) + x(2)) / 2, x(1), 9)
    End Sub

    <Fact>
    Public Sub TransfertDalleSignaleEpaisseurEtEtaiement()
        Dim Dalle As cls_Dalle = LitPoutre("composite").Dalle
        Dim Autre As New cls_Dalle(), lModif, lBac, lStud, lBeton As Boolean
        ' The one-argument transfer copies the slab; the four-argument form also reports through
        ' lModif whether anything changed.
        Autre.TransfertFrom(Dalle)
        Autre.Epaisseur = Dalle.Epaisseur + 0.02
        Dalle.TransfertFrom(Autre, lModif, lBac, lStud, lBeton)
        Assert.True(lModif)
        ' Dalle already holds Autre's values from the previous transfer, so negating shoring here
        ' makes the two slabs differ again.
        Autre.lEtaiement = Not Dalle.lEtaiement
        Dalle.TransfertFrom(Autre, lModif, lBac, lStud, lBeton)
        Assert.True(lModif)
        Dalle.TransfertFrom(Autre, lModif, lBac, lStud, lBeton)
        Assert.False(lModif)                                     ' same slab again: no change
    End Sub

    <Fact>
    Public Sub FrmReelNegatifEtArrondi()
        Assert.Equal("3.00", FrmReel(2.996, 2))
        Assert.Equal("12.5", FrmReel(12.5, 1))
        Assert.Equal("-1.25", FrmReel(-1.25, 2))
        Assert.Equal("-0.5", FrmReel(-0.5, 1))
        ' -0.001 rounds to zero at two decimals and prints without a minus sign.
        Assert.Equal("0.00", FrmReel(-0.001, 2))
    End Sub

End Class
