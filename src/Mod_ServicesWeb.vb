Imports System.Globalization
Imports System.IO
Imports System.Net
Imports System.Text

''' <summary>
''' Clients of the two outside services, both reached at MyConst.URLSERVICESWEB (stubs/services.py
''' stands in for them on this machine):
''' - the BIM service: POST bim?format=rvt|ifc with the beam JSON of GenereJSON; it returns the
'''   file, named in its Content-Disposition header. LancerExportBIM saves it in the working folder.
''' - the update service: GET update/versions gives lines "PROGRAM = 4.0.2", "PROFILES = year
'''   indice format" and "STEELS = year indice format"; GET update/files/NAME gives a database file.
''' The last answer of the update service is kept in the module fields below for Frm_UpDate.
''' </summary>
Public Module Mod_ServicesWeb

    Public lReponseWeb As Boolean = False
    Public ErreurWeb As String = ""
    ''' <summary>
    ''' Program version offered by the service: Year = principal, Indice = secondaire, Format =
    ''' revision (4.0.2 gives 4, 0, 2).
    ''' </summary>
    Public VersionWebExe As strucVersionDtB
    Public VersionWebProfiles As strucVersionDtB
    Public VersionWebAciers As strucVersionDtB

    Private Function UrlService(ByVal Chemin As String) As String
        Return MyConst.URLSERVICESWEB.TrimEnd("/"c) & "/" & Chemin
    End Function

#Region "Mises à jour"

    ''' <summary>
    ''' Start-up web check. Batch mode and the two web-check settings off skip it; without an
    ''' answer of the service every output stays False. VersionDtB receives the profile database
    ''' offered, VersionExe the program version offered. ReinitStartCG: the service has no such
    ''' notice, it stays False.
    ''' </summary>
    Public Sub InitialiseAccesInternet(ByRef newFile As Boolean, ByRef VersionDtB As strucVersionDtB, ByRef newVersion As Boolean, ByRef VersionExe As strucVersionDtB, ByRef ReinitStartCG As Boolean, ByVal lBatch As Boolean, ByVal lDebug As Boolean)
        newFile = False
        newVersion = False
        ReinitStartCG = False
        If lBatch Or Not (lControlWebVersion Or lControlWebFichier) Then Exit Sub
        If Not InterrogeServiceMAJ() Then Exit Sub
        VersionExe = VersionWebExe
        VersionDtB = VersionWebProfiles
        newVersion = lControlWebVersion And ProgrammeWebPlusRecent()
        newFile = lControlWebFichier And BasesWebPlusRecentes()
    End Sub

    ''' <summary>
    ''' Asks the update service for its versions (5 s at most); False with ErreurWeb set when it does
    ''' not answer.
    ''' </summary>
    Public Function InterrogeServiceMAJ() As Boolean
        Dim Champs(), v() As String
        lReponseWeb = False
        ErreurWeb = ""
        Try
            Dim Requete As WebRequest = WebRequest.Create(UrlService("update/versions"))
            Requete.Timeout = 5000
            Using Reponse As WebResponse = Requete.GetResponse(), Lecteur As New StreamReader(Reponse.GetResponseStream())
                Do While Lecteur.Peek >= 0
                    Champs = Lecteur.ReadLine.Split("="c)
                    If Champs.Length = 2 Then
                        v = Champs(1).Split(New Char() {" "c, "."c}, StringSplitOptions.RemoveEmptyEntries)
                        Select Case Champs(0).Trim.ToUpper
                            Case "PROGRAM" : VersionWebExe = LitVersion(v)
                            Case "PROFILES" : VersionWebProfiles = LitVersion(v)
                            Case "STEELS" : VersionWebAciers = LitVersion(v)
                        End Select
                    End If
                Loop
            End Using
            lReponseWeb = True
        Catch ex As Exception
            ErreurWeb = ex.Message
        End Try
        Return lReponseWeb
    End Function

    Private Function LitVersion(ByVal v() As String) As strucVersionDtB
        LitVersion.Year = CInt(v(0))
        LitVersion.Indice = CInt(v(1))
        LitVersion.Format = CShort(v(2))
    End Function

    Public Function ProgrammeWebPlusRecent() As Boolean
        With VersionWebExe
            Return .Year * 10000 + .Indice * 100 + .Format > VersionACB.Principal * 10000 + VersionACB.Secondaire * 100 + VersionACB.Revision
        End With
    End Function

    ''' <summary>
    ''' True when the service offers a pair in the program's database format of which one file is
    ''' newer than the base in use.
    ''' </summary>
    Public Function BasesWebPlusRecentes() As Boolean
        Return VersionWebProfiles.Format = VersionACB.NewDtBFormat AndAlso VersionWebAciers.Format = VersionACB.NewDtBFormat AndAlso
            (CleVersion(VersionWebProfiles) > CleVersion(OptionsDataBase.VersionBaseProfiles) Or CleVersion(VersionWebAciers) > CleVersion(OptionsDataBase.VersionBaseAciers))
    End Function

    Private Function CleVersion(ByVal V As strucVersionDtB) As Long
        Return CLng(V.Year) * 100000 + V.Indice
    End Function

    ''' <summary>
    ''' Downloads both databases of the service into the configuration folder as
    ''' AM_HRProfilesWEB&lt;n&gt;.bdb and AM_HRSteelsWEB&lt;n&gt;.bdb, one n for the pair (year·1000 +
    ''' indice of the newer file), so that RechercheWebFiles picks the newest pair. They become the
    ''' downloaded pair of FileACB; which pair is used stays the choice of the database settings.
    ''' </summary>
    Public Function TelechargeBasesWeb() As Boolean
        Dim V As strucVersionDtB = If(CleVersion(VersionWebProfiles) > CleVersion(VersionWebAciers), VersionWebProfiles, VersionWebAciers)
        Dim n As Long = CLng(V.Year) * 1000 + V.Indice
        ErreurWeb = ""
        Try
            Using Client As New WebClient
                Dim Profiles As String = TelechargeFichier(Client, "AM_HRProfiles", n)
                FileACB.SteelsNewWeb = TelechargeFichier(Client, "AM_HRSteels", n)
                FileACB.SectionsNewWeb = Profiles
            End Using
        Catch ex As Exception
            ErreurWeb = ex.Message
            Return False
        End Try
        Return True
    End Function

    Private Function TelechargeFichier(ByVal Client As WebClient, ByVal Racine As String, ByVal n As Long) As String
        Dim Fichier As String = RepACB.Config & "\" & Racine & "WEB" & n & ".bdb"
        ' Written under another name first, so that a broken download is never taken for a base.
        Client.DownloadFile(UrlService("update/files/" & Racine & ".bdb"), Fichier & ".tmp")
        If File.Exists(Fichier) Then File.Delete(Fichier)
        File.Move(Fichier & ".tmp", Fichier)
        Return Fichier
    End Function

#End Region

#Region "Export BIM"

    ''' <summary>
    ''' Target of Frm_ExportBIM.oCallRUN: sends the current beam in the format chosen in the form
    ''' (MyFormat 0 Revit, 1 ifc) and saves the returned file in the working folder. Steps go to
    ''' Frm_ExportBIM.ShowProgres: 0 start, 1 sending, 2 connected, 3 file name, 4 writing, 5 done
    ''' with the full path; -1 no connection, -2 the service could not make the file, -3 the file
    ''' could not be written.
    ''' </summary>
    Public Sub LancerExportBIM()
        Dim MyBeam As Cls_Beam = tabPoutres(iPoutreEnCours)
        Dim Json As String = ""
        Dim Extension As String = If(Frm_ExportBIM.MyFormat = 1, "ifc", "rvt")
        Dim Reponse As WebResponse
        Dim Fichier As String

        Frm_ExportBIM.ShowProgres(0, "")
        GenereJSON(MyBeam, Json)
        Dim Corps() As Byte = Encoding.UTF8.GetBytes(Json)
        Dim Requete As WebRequest = WebRequest.Create(UrlService("bim?format=" & Extension))
        Requete.Method = "POST"
        Requete.ContentType = "application/json; charset=utf-8"
        Try
            Frm_ExportBIM.ShowProgres(1, "")
            Using Flux As Stream = Requete.GetRequestStream()
                Flux.Write(Corps, 0, Corps.Length)
            End Using
            Frm_ExportBIM.ShowProgres(2, "")
            Reponse = Requete.GetResponse()
        Catch ex As WebException When ex.Response IsNot Nothing
            Using Lecteur As New StreamReader(ex.Response.GetResponseStream())
                Frm_ExportBIM.ShowProgres(-2, ex.Message & " " & Lecteur.ReadToEnd)
            End Using
            Exit Sub
        Catch ex As Exception
            Frm_ExportBIM.ShowProgres(-1, ex.Message)
            Exit Sub
        End Try

        Fichier = MyBeam.Title & "." & Extension
        If Reponse.Headers("Content-Disposition") <> "" Then
            Fichier = New Mime.ContentDisposition(Reponse.Headers("Content-Disposition")).FileName
        End If
        For Each c As Char In Path.GetInvalidFileNameChars
            Fichier = Fichier.Replace(c, "_"c)
        Next
        Frm_ExportBIM.ShowProgres(3, Fichier)
        Fichier = RepACB.WorkData & "\" & Fichier
        Frm_ExportBIM.ShowProgres(4, "")
        Try
            Using Flux As Stream = Reponse.GetResponseStream(), Sortie As FileStream = File.Create(Fichier)
                Flux.CopyTo(Sortie)
            End Using
        Catch ex As Exception
            Frm_ExportBIM.ShowProgres(-3, ex.Message)
            Exit Sub
        Finally
            Reponse.Close()
        End Try
        Frm_ExportBIM.ShowProgres(5, Fichier)
    End Sub

    ''' <summary>
    ''' Beam parameters for the BIM service, one JSON object: Title, Type, Units, then the
    ''' parameters that the BIM data sheet (GenereNdCBIM*) lists for this beam type and cutting,
    ''' under the sheet's symbols (μbeam as mubeam, Slab Thick as SlabThick), plus h for types 8 and
    ''' 9, whose section the sheet names by profile only. Lengths in m, areas in m², inertias in m⁴,
    ''' masses in kg, strengths in MPa; null where the program holds no value. The precamber is
    ''' Frm_ExportBIM.MyContreF.
    ''' </summary>
    Public Sub GenereJSON(ByVal MyBeam As Cls_Beam, ByRef Json As String)
        Dim lACB As Boolean = MyBeam.Decoupe = Cls_Beam.Enu_TypeDecoupe.PoutrelleACB
        Dim lSmart As Boolean = MyBeam.Decoupe = Cls_Beam.Enu_TypeDecoupe.SmartBeam
        Dim Pente As String = " Grade Quality Profil fy Sp,beam Sp2,beam Composite mbeam" & If(lACB, " aw", "") & " mubeam precamber"
        Dim Cles As String = ""
        Dim Lignes As New List(Of String)

        Select Case MyBeam.Type
            Case 1, 5
                Cles = "L " & If(lACB, "fy,top fy,bot", "fy") & " htop hbot h d n0 s tring wring x0" & If(lSmart, " y0", "") & " w wleft wright"
                If lACB Then
                    Cles &= " bf,top bf,bot tf,top tf,bot tw,top tw,bot rc,top rc,bot Gradetop Gradebot Qualitytop Qualitybot Profiltop Profilbot"
                ElseIf lSmart Then
                    Cles &= " bf tf tw rc Grade Quality Profil"
                End If
                Cles &= " SymChord Inet Igross Sp,beam Sp2,beam Composite mbeam" & If(lACB, " aw", "") & " mubeam precamber Rcurvature OpenType"
            Case 2
                Cles = "L hbot,l hbot,r htop,l htop,r ht,l ht,r d n0 s tring wring x0 w wleft wright bf tf tw rc" & Pente
            Case 3
                Cles = "L hbot,center hbot,end htop,center htop,end hcenter hend d n0 s tring wring x0 w wleft wright bf tf tw rc" & Pente
            Case 8, 9
                Cles = "L h n0 x0 bf tf tw rc Grade Quality Profil Inet Igross rrect Sp,beam Sp2,beam Composite mbeam mubeam precamber Rcurvature"
            Case 4
                Cles = "L d n0 s tring wring bf tf tw rc htop hbot h w wleft wright Grade Quality Profil SymChord Sp,beam Sp2,beam mbeam aw mubeam precamber Rcurvature"
        End Select
        Cles &= " DesignStandart EPD EmailAssist ExecutionClass IDProd SurfaceFinishing"
        If MyBeam.Type = 5 Or MyBeam.Type = 9 Then
            Cles &= " ConcreteClass Connector DOrient Deck SlabThick CompSlab nctotal nzones XZone LZone NcZone NrZone"
        End If

        Lignes.Add("  ""Title"": " & TexteJSON(MyBeam.Title))
        Lignes.Add("  ""Type"": " & MyBeam.Type)
        Lignes.Add("  ""Units"": ""m, m2, m4, kg, MPa""")
        For Each Cle As String In Cles.Trim.Split(" "c)
            Lignes.Add("  " & TexteJSON(Cle) & ": " & ValeurJSON(MyBeam, Cle))
        Next
        Json = "{" & vbCrLf & String.Join("," & vbCrLf, Lignes) & vbCrLf & "}"
    End Sub

    Private Function ValeurJSON(ByVal B As Cls_Beam, ByVal Cle As String) As String
        Dim Sup As Cls_Section = B.SectionSup
        Dim Inf As Cls_Section = B.SectionInf
        Dim n As Integer = B.Ouvertures.Count
        Dim lBac As Boolean = B.Dalle.dType = cls_Dalle.Enu_TypeDalle.DalleAvecBac
        Dim x, y, c As Double

        Select Case Cle
            Case "L" : Return Nb(B.PorteeH)
            Case "fy", "fy,top" : Return Nb(Sup.LimiteFy(B.lNewBase))
            Case "fy,bot" : Return Nb(Inf.LimiteFy(B.lNewBase))
            Case "h", "hend", "ht,l" : Return Nb(B.HauteurOri)
            Case "hcenter", "ht,r" : Return Nb(B.HauteurExt)
            Case "hbot", "hbot,end", "hbot,l" : Return Nb(B.HMembInfOri)
            Case "hbot,center", "hbot,r" : Return Nb(B.HMembInfExt)
            ' The upper part is what the lower one leaves of the height, as HauteurSectionDroite
            ' takes it.
            Case "htop", "htop,end", "htop,l" : Return Nb(B.HauteurOri - B.HMembInfOri)
            Case "htop,center", "htop,r" : Return Nb(B.HauteurExt - B.HMembInfExt)
            Case "d" : Return Nb(B.Diametre)
            Case "n0" : Return n.ToString
            Case "s" : Return Nb(B.Espacement)
            Case "tring" : Return Nb(B.RingEp)
            Case "wring" : Return Nb(B.RingWidth)
            Case "x0" : If n > 0 Then Return Nb(B.Ouvertures(0).xPos)
            Case "y0" : If n > 0 Then Return Nb(B.Ouvertures(0).yPos)
            Case "w" : Return Nb(B.LargeurMontant(True))
            Case "wleft" : If n > 0 Then Return Nb(B.Ouvertures(0).xPos - B.Ouvertures(0).Largeur / 2)
            Case "wright" : If n > 0 Then Return Nb(B.PorteeH - B.Ouvertures(n - 1).xPos - B.Ouvertures(n - 1).Largeur / 2)
            Case "bf", "bf,top" : Return Nb(Sup.Bf)
            Case "bf,bot" : Return Nb(Inf.Bf)
            Case "tf", "tf,top" : Return Nb(Sup.Tf)
            Case "tf,bot" : Return Nb(Inf.Tf)
            Case "tw", "tw,top" : Return Nb(Sup.Tw)
            Case "tw,bot" : Return Nb(Inf.Tw)
            Case "rc", "rc,top" : Return Nb(Sup.Rc)
            Case "rc,bot" : Return Nb(Inf.Rc)
            Case "Grade", "Gradetop" : Return TexteJSON(If(B.lNewBase, Sup.AcierNew.Nuance, Sup.Acier.Nuance))
            Case "Gradebot" : Return TexteJSON(If(B.lNewBase, Inf.AcierNew.Nuance, Inf.Acier.Nuance))
            Case "Quality", "Qualitytop" : If B.lNewBase Then Return TexteJSON(Sup.AcierNew.Qualite)
            Case "Qualitybot" : If B.lNewBase Then Return TexteJSON(Inf.AcierNew.Qualite)
            Case "Profil", "Profiltop" : Return TexteJSON(Sup.Etiquette)
            Case "Profilbot" : Return TexteJSON(Inf.Etiquette)
            Case "SymChord" : Return B.lSymetric.ToString.ToLower
            Case "Inet", "Igross"
                Inerties(B, x, y)
                Return Nb(If(Cle = "Inet", x, y))
            Case "rrect" : If n > 0 Then Return Nb(B.Ouvertures(0).RayonDessin)
            Case "Sp,beam", "Sp2,beam"
                SurfacePeinture(B, x, y)
                Return Nb(If(Cle = "Sp,beam", x, x / B.LongueurDeveloppee))
            Case "Composite" : Return B.EstPoutreMixte.ToString.ToLower
            Case "mbeam" : Return Nb(B.MasseAcierPP)
            Case "mubeam" : Return Nb(B.MasseAcierPP / B.LongueurDeveloppee)
            Case "aw" : If B.Verifications IsNot Nothing Then Return Nb(B.Verifications(0).ELUGorgeSoudure)
            Case "precamber" : Return Nb(ContreFleche)
            Case "Rcurvature"
                ' The curved beam gives its radius; a cambered one the radius of the arc through
                ' its ends and the camber c at mid-span; -1 means a straight beam.
                c = ContreFleche()
                If B.Type = 4 Then Return Nb(B.RayCourbe)
                If c > 0 Then Return Nb((B.PorteeH ^ 2 / 4 + c ^ 2) / (2 * c))
                Return "-1"
            Case "OpenType" : Return TexteJSON(B.Decoupe.ToString)
            Case "DesignStandart" : Return TexteJSON(If(B.EstPoutreMixte, "EN 1994-1-1", "EN 1993-1-1"))
            Case "IDProd" : Return TexteJSON(B.BeamID)
            Case "ConcreteClass" : Return TexteJSON(B.Dalle.Beton.Classe)
            Case "Connector" : Return TexteJSON(B.Dalle.Connecteur.Etiquette)
            Case "DOrient" : If lBac Then Return TexteJSON(B.Dalle.Bac.SensPorteur.ToString)
            Case "Deck" : If lBac Then Return TexteJSON(B.Dalle.Bac.Etiquette)
            Case "SlabThick" : Return Nb(B.Dalle.Epaisseur)
            Case "CompSlab" : Return lBac.ToString.ToLower
            Case "nctotal" : Return B.Dalle.NombreTotalConnecteurs.ToString
            Case "nzones" : Return B.Dalle.nZones.ToString
            Case "XZone", "LZone", "NcZone", "NrZone"
                Dim Val As New List(Of String)
                x = 0
                For i As Integer = 0 To B.Dalle.nZones - 1
                    Select Case Cle
                        Case "XZone" : Val.Add(Nb(x))
                        Case "LZone" : Val.Add(Nb(B.Dalle.ZonLongueur(i)))
                        Case "NcZone" : Val.Add(B.Dalle.ZoneNBStudEntier(i).ToString)
                        Case "NrZone" : Val.Add(B.Dalle.ZonNbRows(i).ToString)
                    End Select
                    x += B.Dalle.ZonLongueur(i)
                Next
                Return "[" & String.Join(", ", Val) & "]"
        End Select
        Return "null"
    End Function

    ''' <summary>
    ''' Net and gross second moments of area. Cellular beams: at the first open cell, through
    ''' ProprietesSectionNette, with the web cut by the opening or whole. Types 8 and 9: at the
    ''' tallest opening, through ProprietesSectionNetteLWO, and the profile's gross inertia.
    ''' </summary>
    Private Sub Inerties(ByVal B As Cls_Beam, ByRef Inet As Double, ByRef Igross As Double)
        Dim Sup As Cls_Section = B.SectionSup
        Dim Inf As Cls_Section = B.SectionInf
        Dim hS, hI, d, A, zG As Double
        Dim Ouv As Cls_Ouverture

        If B.Type = 8 Or B.Type = 9 Then
            Igross = Sup.InertieYYProfile
            Inet = Igross
            If B.Ouvertures.Count = 0 Then Exit Sub
            Ouv = B.Ouvertures(B.IndiceOuvertureLWOlaPlusGrande)
            ProprietesSectionNetteLWO(Sup, Ouv.Hauteur, Ouv.Excentrement(Sup.Ht / 2), Ouv.RaidissageLongi <> Cls_Ouverture.Enu_RaidissageLongi.NonRaidie,
                                      Ouv.RaidissageLongi = Cls_Ouverture.Enu_RaidissageLongi.DoubleSided, Ouv.Raidisseur, A, Inet, zG)
        Else
            If B.Ouvertures.Count > 0 Then
                Ouv = B.Ouvertures(B.IndicePremiereOuvertureNormale)
                B.HauteurSectionDroite(Ouv.xPos, hS, hI)
                d = Ouv.Diametre
            Else
                B.HauteurSectionDroite(0, hS, hI)
            End If
            ProprietesSectionNette(hS + hI, Sup.Bf, Sup.Tf, Sup.Tw, Sup.Rc, Inf.Bf, Inf.Tf, Inf.Tw, Inf.Rc, hS - Sup.Tf - d / 2, hI - Inf.Tf - d / 2, A, Inet, zG)
            ProprietesSectionNette(hS + hI, Sup.Bf, Sup.Tf, Sup.Tw, Sup.Rc, Inf.Bf, Inf.Tf, Inf.Tw, Inf.Rc, hS - Sup.Tf, hI - Inf.Tf, A, Igross, zG)
        End If
    End Sub

    ''' <summary>
    ''' The camber validated in the export dialog; 0 while that dialog was never made (the test Is
    ''' Nothing does not create the default instance).
    ''' </summary>
    Private Function ContreFleche() As Double
        If Frm_ExportBIM Is Nothing Then Return 0
        Return Frm_ExportBIM.MyContreF
    End Function

    Private Function Nb(ByVal x As Double) As String
        ' JSON has no NaN nor infinity: an undefined value (e.g. a curved beam without radius) is null.
        If Double.IsNaN(x) Or Double.IsInfinity(x) Then Return "null"
        Return x.ToString("G7", CultureInfo.InvariantCulture)
    End Function

    Private Function TexteJSON(ByVal s As String) As String
        Return """" & If(s, "").Replace("\", "\\").Replace("""", "\""") & """"
    End Function

#End Region

End Module
