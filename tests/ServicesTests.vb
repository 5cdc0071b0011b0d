Imports LorlaZo

''' <summary>The update check and the BIM export against the stand-in service, and without it.</summary>
Public Class ServicesTests

    Private Shared Function LanceService(ByVal Port As Integer) As Process
        Dim Depot As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", ".."))
        Dim P As Process = Process.Start(New ProcessStartInfo("python3", "stubs/services.py --port " & Port & " --program 9.9.9") With {.UseShellExecute = False, .WorkingDirectory = Depot})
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
            Assert.False(InterrogeServiceMAJ())
            Service = LanceService(8799)
            Assert.True(InterrogeServiceMAJ())
            Assert.True(ProgrammeWebPlusRecent())
            Assert.True(TelechargeBasesWeb())
            Assert.Equal(New FileInfo(FileACB.SteelsNew).Length, New FileInfo(FileACB.SteelsNewWeb).Length)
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

End Class
