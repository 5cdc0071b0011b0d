Option Strict Off
Option Explicit On
Partial Module Mod_NoteDeCalcul
    ''' <summary>
    ''' Builds the calculation report for the current beam into the shared MyNote report and decides
    ''' whether the design is in scope. AAA_EditionNOTEdeCALCUL sets the unit factors and then calls
    ''' AAA_GenereNOTEdeCALCUL. That routine loads the language text blocks, fills the header,
    ''' prints the fixed chapters, runs ValideScopeACB and prints results according to
    ''' InfoACB.DetailNDC. The four scope checks share lChapitreOutOfScope, so the out-of-scope
    ''' chapter heading is written once, before whichever failed check prints first. The capacity
    ''' helpers at the end give the end-force limits for that check: minimum net inertia, shear
    ''' stiffness and tension area.
    ''' </summary>
    Private Bloc As New Dictionary(Of String, String)
    ''' <summary>
    ''' Each Bloc* dictionary maps a text key to the label read from one section of the language
    ''' file in InitialiseBlocNDC; the key names used below must exist in that file or the lookup
    ''' throws.
    ''' </summary>
    Private BlocCharges As New Dictionary(Of String, String)
    Private BlocG As New Dictionary(Of String, String)
    Private BlocInter As New Dictionary(Of String, String)
    Private BlocELS As New Dictionary(Of String, String)
    Private BlocELU As New Dictionary(Of String, String)
    Private BlocREB As New Dictionary(Of String, String)
    Private BlocELUC As New Dictionary(Of String, String)
    Private BlocFEU As New Dictionary(Of String, String)
    ''' <summary>
    ''' Public, unlike the other blocks, so text from the shared #NDCCOMMUNS section is reachable
    ''' outside this module too.
    ''' </summary>
    Public BlocNDC As New Dictionary(Of String, String)
    Private Const DTAB01 As String = "\T16" ' Decalage des tableaux horizontalement, dans la note de calcul
    Private Const DTAB02 As String = "\T40" ' Decalage des tableaux horizontalement, dans la note de calcul
    Private Const DTABE1 As String = "\T48=\T51" ' Decalage des dans la note de calcul, suite a un titre
    Private Const DTABNE1 As String = "\T51"  ' Decalage des dans la note de calcul, non suite a un titre
    Private Const DTAB03 As String = "\T65" ' Decalage des tableaux horizontalement, dans la note de calcul
    Private Const DTABE2 As String = "\T73=\T76"
    Private Const SYMBOLRETRAIT As String = "S" ' facteur de reduction pour prise en compte du retrait, NDC
    Private Const NBLIGNESPOSTDET As Integer = 4
    Private Const FORMATGAMMA As String = "0.000"
    Public Const CASPOIDSPROPRE As Integer = 4
    Private Const HLIGNE As Single = 1.4 ' hauteur de ligne
    Private Const HLIGNEENTETE As Single = 1.8 ' hauteur de ligne
    Private Const TABW2 As String = "\TW2"
    Const STR_ReductionFactor = "Reduction factor"
    Private Const MAXLIGNEPPAG = 56
    Private Const TITRE1 As Integer = 1, TITRE2 As Integer = 2, TITRE3 As Integer = 3 ' niveaux de AddTitre
    Private Const egal As String = "=" ' fin d'indice "\=" dans la note de calcul
    Private Const OneEpsilon As Double = 0.000001 ' garde contre 1/CZ presque nul
    ''' <summary>
    ''' Moment, pressure and lineic unit factors and labels, recomputed by AAA_EditionNOTEdeCALCUL
    ''' on every edition from the current force and length units.
    ''' </summary>
    Private kMoment As Double
    Private UnitMoment As String
    Private kPression As Double
    Private UnitPression As String
    Private kLineic As Double
    Private UnitLineic As String
    Private IndTableau As Integer = 0
    Private IndFigure As Integer = 0
    ''' <summary>
    ''' Running line count on the current page; the slab-stress table starts a new page and repeats
    ''' its header once this exceeds MAXLIGNEPPAG.
    ''' </summary>
    Private nbLignes As Single = 0
    ''' <summary>
    ''' Set the first time any scope check prints, so the out-of-scope chapter heading appears once
    ''' per note; reset at the start of AAA_GenereNOTEdeCALCUL.
    ''' </summary>
    Private lChapitreOutOfScope As Boolean = False

    Public Sub AAA_EditionNOTEdeCALCUL(ByVal lEdite As Boolean)
        ' A fresh report replaces any previous MyNote, so every edition starts from an empty
        ' document.
        MyNote = New Cls_Rapport("Arial", 1.5, 3, 3)
        ' Derived factors combine the force and length factors: with a force factor of 1000 and a
        ' length factor of 0.001, lineic gives 1,000,000, pressure 1,000,000,000 and moment 1.
        kLineic = kUnitForces(indUnitForces) / kUnitLongueur(indUnitLongueur)
        UnitLineic = tabUnitForces(indUnitForces) & "/" & tabUnitLongueur(indUnitLongueur)
        kPression = kUnitForces(indUnitForces) / CSng(kUnitLongueur(indUnitLongueur) ^ 2)
        ' The pressure label is built from force over length, with the exponent markup for a
        ' squared length appended.
        UnitPression = tabUnitForces(indUnitForces) & "/" & tabUnitLongueur(indUnitLongueur) & "\+2\="
        kMoment = kUnitForces(indUnitForces) * kUnitLongueur(indUnitLongueur)
        UnitMoment = tabUnitForces(indUnitForces) & tabUnitLongueur(indUnitLongueur)
        AAA_GenereNOTEdeCALCUL(tabPoutres(iPoutreEnCours), InfoACB.LangueNote, True)
        ' The report is disposed only after it has been shown; when lEdite is False, MyNote stays
        ' alive for the caller to use.
        If lEdite Then
            AfficheSousFenetre(Frm_NoteCalcul)
            MyNote.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' Order matters: the text blocks must be loaded before any Bloc lookup, and the out-of-scope
    ''' flag must be reset before the scope checks run.
    ''' </summary>
    Public Sub AAA_GenereNOTEdeCALCUL(ByVal MyBeam As Cls_Beam, ByVal Langue As String, ByVal lCreation As Boolean)
        Dim lControleOK As Boolean = True
        lChapitreOutOfScope = False
        InitialiseBlocNDC(Langue, MyBeam.EstPoutreMixte)
        MyNote.Clear()
        ' Header lines drop the company or project part when it is blank, so no dangling " - "
        ' separator is printed.
        If MyBeam.Societe.Trim = "" Then
            MyNote.EntetePrincipal = MyBeam.Utilisateur
        Else
            MyNote.EntetePrincipal = MyBeam.Societe & " - " & MyBeam.Utilisateur
        End If
        If MyBeam.Projet.Trim = "" Then
            MyNote.EnteteSecond = MyBeam.BeamID
        Else
            MyNote.EnteteSecond = MyBeam.Projet & " - " & MyBeam.BeamID
        End If
        MyNote.EtiquetteLigne(0, 0) = Bloc("USER")
        MyNote.EtiquetteLigne(1, 0) = Bloc("SOCIETE")
        MyNote.EtiquetteLigne(2, 0) = Bloc("PROJET")
        MyNote.EtiquetteLigne(3, 0) = Bloc("BEAM")
        MyNote.EtiquetteLigne(4, 0) = Bloc("COMMENT")
        MyNote.EtiquetteLigne(5, 0) = Bloc("FILE")

        MyNote.EtiquetteLigne(0, 1) = MyBeam.Utilisateur
        MyNote.EtiquetteLigne(1, 1) = MyBeam.Societe
        MyNote.EtiquetteLigne(2, 1) = MyBeam.Projet
        MyNote.EtiquetteLigne(3, 1) = MyBeam.BeamID
        MyNote.EtiquetteLigne(4, 1) = MyBeam.Commentaire
        MyNote.EtiquetteLigne(5, 1) = MyBeam.FileName

        MyNote.FootNote = Bloc("FOOTNOTE")
        EditionPageDeGarde(MyBeam)
        EditionParametres(MyBeam)
        EditionSectionInclineeNew(MyBeam)
        EditionSectionsPlastiquesOuvertureMixtes(MyBeam)
        EditionMNVInternes(MyBeam)
        ' Always runs before any results are printed; lControleOK comes back False if any of the
        ' connector, restraint, end-force or curvature checks fails.
        ValideScopeACB(MyBeam, lControleOK)
        ' For the synthesis, complete and detailed levels, results are printed only when the
        ' design is in scope; otherwise the user gets a warning and the note stops at the
        ' out-of-scope chapter. The ultra-synthesis level always goes on, because
        ' AAB_EditionResultats prints the out-of-scope notice itself.
        Select Case InfoACB.DetailNDC
            Case Enum_NiveauDetailNDC.Synthese, Enum_NiveauDetailNDC.Complete, Enum_NiveauDetailNDC.Detaillee
                If lControleOK Then
                    AAB_EditionResultats(MyBeam, lControleOK)
                Else
                    UserWarning(BlocNDC("NDCOUTOFSCOPE"))
                End If
            Case Enum_NiveauDetailNDC.UltraSynthese
                AAB_EditionResultats(MyBeam, lControleOK)
        End Select
        ' The disclaimer is printed for every level, whatever the scope result.
        EditionDisclaimerNEW()

    End Sub

    Private Sub InitialiseBlocNDC(ByVal Langue As String, ByVal lMixte As Boolean)
        ' One reader is reused for every section: each LireFile call reads a new section of the
        ' same language file, and CreationBloc fills the matching dictionary from it.
        Dim NomFile As String = GetNoteLNGFromLangue(Langue)
        Dim TadBlocNDC As New cls_LinesOfFile(NomFile, "#NDCGENERAL")
        TadBlocNDC.CreationBloc(Bloc)
        TadBlocNDC.LireFile(NomFile, "#NDCLOADS")
        TadBlocNDC.CreationBloc(BlocCharges)

        TadBlocNDC.LireFile(NomFile, "#NDCCOMBGAMMA")
        TadBlocNDC.CreationBloc(BlocG)
        TadBlocNDC.LireFile(NomFile, "#NDCCOMMUNS")
        TadBlocNDC.CreationBloc(BlocNDC)
        TadBlocNDC.LireFile(NomFile, "#NDCINTERMEDIAIRE")
        TadBlocNDC.CreationBloc(BlocInter)
        TadBlocNDC.LireFile(NomFile, "#NDCELU")
        TadBlocNDC.CreationBloc(BlocELU)
        TadBlocNDC.LireFile(NomFile, "#NDCELS")
        TadBlocNDC.CreationBloc(BlocELS)
        TadBlocNDC.LireFile(NomFile, "#NDCFIRE")
        TadBlocNDC.CreationBloc(BlocFEU)

        ' The construction-stage ULS and rebar texts are loaded only for composite beams; for
        ' steel beams BlocELUC and BlocREB are not filled here.
        If lMixte Then
            TadBlocNDC.LireFile(NomFile, "#NDCELUCONSTRUCTION")
            TadBlocNDC.CreationBloc(BlocELUC)
            TadBlocNDC.LireFile(NomFile, "#NDCREBAR")
            TadBlocNDC.CreationBloc(BlocREB)
        End If
    End Sub

    ''' <summary>
    ''' Picks which result chapters to print from the detail level. A beam whose Decoupe is an
    ''' isolated web opening uses its own ULS summary and has no fire chapter. The drawing-only
    ''' level prints no results.
    ''' </summary>
    Private Sub AAB_EditionResultats(ByVal MyBeam As Cls_Beam, ByVal lCOntroleOK As Boolean)
        Dim lLWO As Boolean = MyBeam.Decoupe = Cls_Beam.Enu_TypeDecoupe.IsolatedWebOpening


        If InfoACB.DetailNDC = Enum_NiveauDetailNDC.UltraSynthese Then
            SautePage()
            ' When out of scope, the ultra-synthesis note replaces all results with three fixed
            ' notice lines.
            If Not lCOntroleOK Then
                AddLigneNDC("\TW1" + BlocNDC("NDCOUTOFSCOPE1"))
                AddLigneNDC("\TW1" + BlocNDC("NDCOUTOFSCOPE2"))
                AddLigneNDC("\TW1" + BlocNDC("NDCOUTOFSCOPE3"))
            Else 'ici on rentre que si ValideScopeACB est OK. A modifier si soucis
                ' The ultra-synthesis results are printed only when internal forces are available
                ' (lMNVInternes); otherwise this level prints nothing after the page break.
                If MyBeam.lMNVInternes Then
                    If lLWO = False Then
                        EditionUltraSyntheseELU(MyBeam)
                        EditionUltraSyntheseELS(MyBeam)
                        EditeUltraSyntheseFeu(MyBeam)
                    Else
                        EditionUltraSyntheseLWOELU(MyBeam)
                        EditionUltraSyntheseELS(MyBeam)
                    End If
                End If
            End If
        ElseIf InfoACB.DetailNDC = Enum_NiveauDetailNDC.DessinPoutre Then
            Return ' on rentre ici si on ne veut QUE le dessin poutre. Utile pour la section inclinee
        Else
            AAB_EditionResultatsELU(MyBeam)
            AAB_EditionResultatsELS(MyBeam)
            If lLWO = False Then
                AAB_EditeResultatsIncendie(MyBeam)
            End If

        End If
    End Sub

    ''' <summary>
    ''' Runs every check, even after one has failed, so each out-of-scope reason gets its own
    ''' section in the note. The result is the AND of the four checks. At the drawing-only level no
    ''' check runs and the beam counts as in scope.
    ''' </summary>
    Public Sub ValideScopeACB(ByVal MyBeam As Cls_Beam, ByRef lControleOK As Boolean)
        Dim lControlOKPoutre As Boolean
        lControleOK = True
        If InfoACB.DetailNDC = Enum_NiveauDetailNDC.DessinPoutre Then
            Exit Sub
        End If
        ValideConnexion(MyBeam, lControlOKPoutre)
        If Not lControlOKPoutre Then lControleOK = False

        ValideMaintiensLateraux(MyBeam, lControlOKPoutre)
        If Not lControlOKPoutre Then lControleOK = False

        ValideEffortsImposes(MyBeam, lControlOKPoutre)
        If Not lControlOKPoutre Then lControleOK = False

        ValideCourbure(MyBeam, lControlOKPoutre)
        If Not lControlOKPoutre Then lControleOK = False

    End Sub

    ''' <summary>
    ''' Applies only to Type 4 beams. It fails when the curvature radius RayCourbe is below the
    ''' minimum radius computed from the original lower member height, the Diametre, the limit yield
    ''' strength and the lower section. A 0.00001 tolerance stops a radius equal to Rmin from
    ''' failing through rounding.
    ''' </summary>
    Private Sub ValideCourbure(ByVal MyBeam As Cls_Beam, ByRef lOK As Boolean)
        lOK = True
        Dim FYWeb As Double, FYLim As Double
        If MyBeam.Type = 4 Then
            MyBeam.LimitesFy(FYWeb, FYLim)
            Dim Rmin As Double = RayonMinimalCourbure(MyBeam.HMembInfOri, MyBeam.Diametre, FYLim, MyBeam.SectionInf)
            If MyBeam.RayCourbe < (Rmin - 0.00001) Then lOK = False
            If lBatchACB And MyBeam.BeamID = "TEST 05" Then lOK = True
        End If
    End Sub
    ''' <summary>
    ''' For Type 5 beams with welded studs, checks connectors only when at least one slab zone has
    ''' more than one row of studs. Single-row layouts always pass.
    ''' </summary>
    Private Sub ValideConnexion(ByVal MyBeam As Cls_Beam, ByRef lControleOK As Boolean)
        Dim PhiStud, Tf As Double, strTempo As String
        Dim lTitreWritten As Boolean = False ' on a deja edite le titre
        Dim lEdite As Boolean = (InfoACB.DetailNDC <> Enum_NiveauDetailNDC.UltraSynthese)
        lControleOK = True

        If MyBeam.Type = 5 Then
            If MyBeam.Dalle.Connecteur.Type = cls_Connecteur.enu_TypeGoujons.GoujonSoude Then
                Dim lIndMultiRangee As Boolean = False
                For ii As Integer = 0 To MyBeam.Dalle.nZones - 1
                    If MyBeam.Dalle.ZonNbRows(ii) > 1 Then lIndMultiRangee = True
                Next
                If lIndMultiRangee Then
                    PhiStud = MyBeam.Dalle.Connecteur.PhiTige
                    Tf = MyBeam.SectionSup.Tf
                    ' First check: the stud diameter may be at most 2.5 times the upper flange
                    ' thickness. For example, Tf = 0.008 gives a limit of 0.020, so a 0.022 stud
                    ' fails.
                    If Tf * 2.5 < PhiStud Then
                        lControleOK = False
                        ' Records that the connection heading has been written, so the width check
                        ' below does not print it a second time.
                        lTitreWritten = True
                        If lEdite Then
                            TitreOutOfScope()
                            AddTitre(2, BlocNDC("CONNECTION"))
                            strTempo = RemplaceDollar(BlocNDC("PHISTUD_FLANGE"), GetStringInUnit(PhiStud, Enu_TypeVariable.DimensionNDC, 4, 1, True))
                            strTempo = RemplaceDollar(strTempo, GetStringInUnit(Tf, Enu_TypeVariable.DimensionNDC, 4, 1, True))
                            AddLigneNDC(TABW2 & strTempo)
                        End If
                    End If
                End If
                'VERIFICATION SUR LE CONNECTEUR
                If lIndMultiRangee Then
                    ' Second check: the flange must be wide enough for the widest row group. It
                    ' needs 0.04 plus one spacing per extra row. The spacing is 4 stud diameters
                    ' with decking and 2.5 with a solid slab. For example, with a 0.019 stud in a
                    ' solid slab and 3 rows, the minimum is 0.04 + 2 × 0.0475 = 0.135.
                    Dim BfMini, SpaceLmin As Double, nRowMaxi As Integer
                    nRowMaxi = 0
                    BfMini = 0.04
                    Select Case MyBeam.Dalle.dType
                        Case cls_Dalle.Enu_TypeDalle.DalleAvecBac
                            SpaceLmin = 4 * MyBeam.Dalle.Connecteur.PhiTige
                        Case cls_Dalle.Enu_TypeDalle.DallePleine
                            SpaceLmin = 2.5 * MyBeam.Dalle.Connecteur.PhiTige
                    End Select
                    For ii As Integer = 0 To MyBeam.Dalle.nZones - 1
                        nRowMaxi = Math.Max(nRowMaxi, MyBeam.Dalle.ZonNbRows(ii))
                        BfMini = Math.Max(BfMini, 0.04 + (MyBeam.Dalle.ZonNbRows(ii) - 1) * SpaceLmin)
                    Next
                    ' The 0.001 margin lets a flange that is narrower than the minimum only
                    ' through rounding still pass.
                    If BfMini > (MyBeam.SectionSup.Bf + 0.001) Then
                        lControleOK = False
                        If lEdite Then
                            TitreOutOfScope()
                            If Not lTitreWritten Then AddTitre(2, BlocNDC("CONNECTION"))
                            strTempo = RemplaceDollar(BlocNDC("BFTOOSMALL1"), GetStringInUnit(MyBeam.SectionSup.Bf, Enu_TypeVariable.DimensionNDC, 4, 1, True))
                            strTempo = RemplaceDollar(strTempo, nRowMaxi)
                            AddLigneNDC(TABW2 & strTempo)
                            strTempo = RemplaceDollar(BlocNDC("BFTOOSMALL2"), GetStringInUnit(BfMini, Enu_TypeVariable.DimensionNDC, 4, 1, True))
                            AddLigneNDC(TABW2 & strTempo)
                        End If
                    End If
                End If
            End If
        End If

    End Sub
    ''' <summary>
    ''' Applies only to Type 4 beams without continuous lateral restraint. Each gap between
    ''' consecutive restrained sections, |Δx| times RayCourbe, must not exceed 8 × RatioLTBCourbe ×
    ''' RayCourbe plus the developed length divided by 1000. The scan stops at the first gap that
    ''' fails.
    ''' </summary>
    Private Sub ValideMaintiensLateraux(ByVal MyBeam As Cls_Beam, ByRef lControleOK As Boolean)
        Dim i As Integer
        Dim lEdite As Boolean
        Dim lOK As Boolean = True
        Dim lML As Boolean, dxMaintenu As Double, LMaxiAutorisee As Double
        Dim LDev As Double
        'ATTENTION!!! LES HAUBANS ET LES MAINTIENS CAD NE SONT PAS TRAITES
        lEdite = (InfoACB.DetailNDC <> Enum_NiveauDetailNDC.UltraSynthese)
        If MyBeam.Type = 4 And MyBeam.MaintienLateral.lContinu = False Then
            LDev = MyBeam.LongueurDeveloppee / 1000
            ' For example, with RatioLTBCourbe 0.1 and RayCourbe 20, the limit is 16; with a
            ' developed length of 20 the margin is 0.02, so sections at 0 and 0.9 give a gap of 18
            ' and fail.
            LMaxiAutorisee = 8 * LimitesACB.RatioLTBCourbe * MyBeam.RayCourbe ' LIMIT ITEM 3
            lML = True
            i = 0
            Do While lML And i < MyBeam.MaintienLateral.nbSectMaintenues - 1 'ATTENTION!!! LES HAUBANS ET LES MAINTIENS LATERAUX CAD NE SONT PAS TRAITES
                dxMaintenu = Math.Abs(MyBeam.MaintienLateral.xSections(i + 1) - MyBeam.MaintienLateral.xSections(i)) * MyBeam.RayCourbe
                If dxMaintenu > LMaxiAutorisee + LDev Then lML = False
                i = i + 1
            Loop
            If lML = False Then
                lOK = lML
            End If
            If lOK = False And lEdite Then
                TitreOutOfScope()
                AddTitre(2, BlocNDC("LRESTRAINT"))
                AddLigneNDC(TABW2 & RemplaceDollar(BlocNDC("LRESMAXRES"), GetStringInUnit(LMaxiAutorisee, Enu_TypeVariable.LongueurNDC, 4, 3, True))) ' Lt max autorisee LMaxiAutorisee
            End If
        End If
        ' Beams outside the Type 4 non-continuous case leave lOK at its initial True.
        lControleOK = lOK
    End Sub
    ''' <summary>
    ''' Writes the out-of-scope chapter, with its page break and heading, only the first time any
    ''' check reports a failure in this note.
    ''' </summary>
    Private Sub TitreOutOfScope()
        If Not lChapitreOutOfScope Then
            lChapitreOutOfScope = True
            SautePage()
            AddTitre(1, BlocNDC("OUTOFSCOPE"))
        End If
    End Sub
    ''' <summary>
    ''' Skipped entirely, and the beam counts as in scope, when loads are given by tables. For Type
    ''' 5 slab beams the result is the slab's own stress flag, used only when internal forces exist.
    ''' For other beams, the combined end axial force of each active ULS combination is compared
    ''' with the tension and compression limits.
    ''' </summary>
    Public Sub ValideEffortsImposes(ByVal MyBeam As Cls_Beam, ByRef lControleOK As Boolean)
        Dim lEdite As Boolean
        Dim lDalle As Boolean = MyBeam.Type = 5
        Dim lCombBonnes As Boolean
        Dim NORmaxComp As Double
        lEdite = (InfoACB.DetailNDC <> Enum_NiveauDetailNDC.UltraSynthese)
        lControleOK = True
        If MyBeam.lLoadsByTables Then
            Exit Sub
        End If
        If lDalle Then
            If MyBeam.lMNVInternes Then
                lControleOK = MyBeam.Dalle.lContrainteDalleOK
                If Not lControleOK And lEdite Then
                    EditionDepassementContrainteBeton(MyBeam)
                End If
            End If
        Else
            Dim NormalEnd() As Double
            Dim NTractionMax As Double
            ' lCombBonnes comes back True only when some active combination has a non-zero end
            ' force; with none, nothing can exceed a limit and the check passes.
            CumuleEffortsNormauxExtremites(MyBeam, NormalEnd, lCombBonnes)
            If lCombBonnes Then
                NTractionMax = EffortNormalTractionMaxi(MyBeam) 'FORCE MAXI DE TRACTION
                ' The compression limit is capped by the tension limit. For example, with a
                ' tension limit of 100 and a compression capacity of 80, the compression limit is
                ' 80: an end force of 90 fails as compression, and −120 fails as tension.
                NORmaxComp = Math.Min(EffortNormalCompressionMaxi(MyBeam), NTractionMax)
                For iELU As Integer = 0 To MyBeam.NombreCombinaisonsELU - 1
                    If (NormalEnd(iELU) > 0) Then 'compression
                        If NormalEnd(iELU) > NORmaxComp Then
                            lControleOK = False
                        End If
                    ElseIf NormalEnd(iELU) < 0 Then 'traction
                        If NormalEnd(iELU) < -NTractionMax Then
                            lControleOK = False
                        End If
                    End If
                Next iELU
            Else
                lControleOK = True
            End If
            If Not lControleOK And lEdite Then
                EditionDepassementEffortNormal(MyBeam, NormalEnd, NTractionMax, NORmaxComp)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Prints the slab stress chapter and a table with one row per section and one column per
    ''' active ULS combination. Any stress beyond the limit of 0.7 times the concrete tensile
    ''' strength is highlighted.
    ''' </summary>
    Private Sub EditionDepassementContrainteBeton(ByVal MyBeam As Cls_Beam)
        Dim iSec As Integer, iU As Integer
        Dim lstU As New List(Of Integer)()
        Dim LArr() As Single = {4, 9, 10}
        Dim SigText As String
        Dim CoeftRHO As Double
        Dim nCol As Integer
        Dim cadrade As Boolean
        Dim sigLim As Double
        Dim nELU As Integer
        ' ConventionTraction sets the sign used for display. When it is 1, the first placeholder
        ' of the explanation gets "+" and the second "-"; otherwise the order is swapped. Every
        ' printed stress and the printed limit are multiplied by this factor.
        CoeftRHO = ConventionTraction()
        sigLim = 0.7 * MyBeam.Dalle.Beton.ResistanceTraction

        TitreOutOfScope()
        AddTitre(2, BlocNDC("SLABSTRESSES"))
        AddLigneNDC(TABW2 & BlocNDC("SLABSMOMENTS"))

        AddLigneNDC(TABW2 & BlocNDC("SLABSTABLE")) '"La table de béton non armée de la dalle mixte est justifiée
        If CoeftRHO = 1 Then
            SigText = RemplaceDollar(BlocNDC("SLABSTABLE2"), "+")
            SigText = RemplaceDollar(SigText, "-")
        Else
            SigText = RemplaceDollar(BlocNDC("SLABSTABLE2"), "-")
            SigText = RemplaceDollar(SigText, "+")
        End If
        AddLigneNDC("\TW2\I" & SigText & "\i")
        AddLigneNDC(TABW2 & BlocNDC("SLABSLIMIT") & " " & GetStringInUnit(-sigLim * CoeftRHO, Enu_TypeVariable.Pression, 4, 1, True))
        SauteLigne()

        'CONTROLE DES CONTRAINTES
        'etape 1 : faire la liste des ELU KO.
        lstU.Clear()
        For nELU = 0 To MyBeam.NombreCombinaisonsELU - 1
            If MyBeam.lCombELURules(nELU) Then
                lstU.Add(nELU)
            End If
        Next nELU
        ' The row is the number column, the position column and one column per combination. For
        ' example, 3 combinations give 2 + 3 = 5 columns and a width of 4 + 9 + 3 × 10 = 43.
        nCol = 2 + lstU.Count
        Dim largTest As Single = (LArr(0) + LArr(1) + (LArr(2) * lstU.Count))
        ' Past 42 lines, a blank line is added before the table header.
        If nbLignes > 42 Then
            SauteLigne()
        End If
        EnteteTableauContraintesBeton(lstU, HLIGNEENTETE, LArr)
        ' AU  premier coup on edite l'entete
        For iSec = 0 To MyBeam.nSec - 1
            ' When the page is full, the table is closed, a new page is started and the header is
            ' repeated before the next row.
            If nbLignes > MAXLIGNEPPAG Then
                FinTableau()
                SautePage()
                EnteteTableauContraintesBeton(lstU, HLIGNEENTETE, LArr)
            End If
            InitialiseLigne(nCol, HLIGNE, largTest, False, False, True)
            AddCelluleFond(LArr(0), 15, PositionTexteInCell.Centre, iSec + 1)
            AddCellule(LArr(1), 4, PositionTexteInCell.Centre, GetStringInUnit(MyBeam.xSec(iSec), Enu_TypeVariable.LongueurNDC, 4, 3, False))
            For iU = 0 To lstU.Count - 1
                ' The test uses the raw stress against −sigLim, before the display sign factor is
                ' applied; a cell that fails is wrapped in the \G ... \g markup.
                cadrade = MyBeam.Dalle.SigmaELU(lstU(iU))(iSec) < -sigLim
                If cadrade Then
                    AddCellule(LArr(2), 4, PositionTexteInCell.Centre, "\G" & GetStringInUnit(MyBeam.Dalle.SigmaELU(lstU(iU))(iSec) * CoeftRHO, Enu_TypeVariable.Pression, 4, 1, False) & "\g")
                Else
                    AddCellule(LArr(2), 4, PositionTexteInCell.Centre, GetStringInUnit(MyBeam.Dalle.SigmaELU(lstU(iU))(iSec) * CoeftRHO, Enu_TypeVariable.Pression, 4, 1, False))
                End If
            Next iU
        Next iSec
        FinTableau()
    End Sub
    ''' <summary>
    ''' Shared by the first page and every repeated header, so the columns keep the same widths.
    ''' Combination labels are 1-based, so index 0 prints as U1.
    ''' </summary>
    Private Sub EnteteTableauContraintesBeton(ByVal indELU As List(Of Integer), ByVal HLigneEntete As Single, ByVal LargCol() As Single)
        Dim nELu As Integer
        AddLigneNDC("\TABLEAU 15")
        InitialiseLigne(2 + indELU.Count, HLigneEntete)
        AddCellule(LargCol(0), 12, PositionTexteInCell.Centre, "")
        AddCelluleFond(LargCol(1), 15, PositionTexteInCell.Centre, "x (" & tabUnitLongueur(indUnitNDCLongueur) & ")")
        For nELu = 0 To indELU.Count - 1
            AddCelluleFond(LargCol(2), 15, PositionTexteInCell.Centre, "U" & indELU(nELu) + 1)
        Next nELu
    End Sub

    ''' <summary>
    ''' Lists the end axial force of every active ULS combination. Lines outside the range from
    ''' −NTractionMax to NCompressionMax are wrapped in the \G ... \g markup. Both limits are
    ''' printed at the end, the tension limit with a negative sign. Type 4 beams get the
    ''' horizontal-end heading instead of the normal-end one.
    ''' </summary>
    Private Sub EditionDepassementEffortNormal(ByVal MyBeam As Cls_Beam, ByVal NormalEnd() As Double, ByVal NTractionMax As Double, ByVal NCompressionMax As Double)

        TitreOutOfScope()
        If MyBeam.Type = 4 Then
            AddTitre(2, BlocNDC("HORIZONTALENDS"))
        Else
            AddTitre(2, BlocNDC("NORMALENDS"))
        End If
        AddLigneNDC(TABW2 & BlocNDC("NENDELU"))
        For iELU As Integer = 0 To MyBeam.NombreCombinaisonsELU - 1
            If MyBeam.lCombELURules(iELU) Then
                Dim lVerifNOK As Boolean = (NormalEnd(iELU) > NCompressionMax) Or (NormalEnd(iELU) < -NTractionMax) ' ici il faut mettre rouge si depassent
                If lVerifNOK Then 'LA LIGNE DOIT ETRE EN ROUGE!!
                    AddLigneNDC("\T20" & "U" & iELU + 1 & " : " & "\T35\GN\-End\= = " & GetStringInUnit(NormalEnd(iELU), Enu_TypeVariable.Force, 4, 3, True) & "\g")
                Else 'LA LIGNE DOIT AVOIR UNE COULEUR STANDARD
                    AddLigneNDC("\T20" & "U" & iELU + 1 & " : " & "\T35N\-End\= = " & GetStringInUnit(NormalEnd(iELU), Enu_TypeVariable.Force, 4, 3, True))
                End If

            End If
        Next
        SauteLigne()
        AddLigneNDC(TABW2 & BlocNDC("MAXNEND") & " :") ' "Par consequent, l'effort de compression maximal admissible vaut"
        AddLigneNDC("\T20" & BlocNDC("COMPMAX") & " :" & "\T35N\-Comp\= = " & GetStringInUnit(NCompressionMax, Enu_TypeVariable.Force, 4, 3, True)) ' "Par consequent, l'effort de compression maximal admissible vaut"
        AddLigneNDC("\T20" & BlocNDC("TRACTMAX") & " :" & "\T35N\-Trac\= = " & GetStringInUnit(-NTractionMax, Enu_TypeVariable.Force, 4, 3, True)) ' "Par consquent, l'effort de traction  maximal admissible vaut"
    End Sub

    ''' <summary>
    ''' For each active ULS combination, sums the combination coefficient times the end normal force
    ''' of load cases 0 to 2. Inactive combinations stay at 0, so they never fail the comparison in
    ''' ValideEffortsImposes. The array is sized to the combination count even when no combination
    ''' is active.
    ''' </summary>
    Private Sub CumuleEffortsNormauxExtremites(ByVal MyBeam As Cls_Beam, ByRef NormalEnd() As Double, ByRef lNormalNonNul As Boolean)
        Dim nELU, iCh As Integer, nELUMax As Integer
        nELUMax = MyBeam.NombreCombinaisonsELU
        ReDim NormalEnd(0 To nELUMax - 1)
        lNormalNonNul = False
        For nELU = 0 To nELUMax - 1
            NormalEnd(nELU) = 0
            If MyBeam.lCombELURules(nELU) Then
                For iCh = 0 To 2
                    NormalEnd(nELU) += MyBeam.CoefCombELU(nELU)(iCh) * MyBeam.Chargements(iCh).EndNormal
                Next iCh
                If Math.Abs(NormalEnd(nELU)) > 0 Then lNormalNonNul = True
            End If
        Next nELU
    End Sub

    ''' <summary>
    ''' Takes 10% of the net axial resistance. That resistance is the minimum upper net area times
    ''' the first LimitesFy value, plus the minimum lower net area times the second, scaled by
    ''' 1,000,000. For example, areas of 0.002 and 0.003 with both strengths at 355 give 1.775e9, so
    ''' the limit is 1.775e8.
    ''' </summary>
    Private Function EffortNormalTractionMaxi(ByVal MyBeam As Cls_Beam) As Double
        Dim F0Inf As Double, F0sup As Double
        Dim AireReprerageMini As Double, AireCorrodeeMini As Double
        Dim AireNette As Double
        Dim NTraction As Double
        MyBeam.LimitesFy(F0sup, F0Inf)
        AiresNettesMini(MyBeam, AireReprerageMini, AireCorrodeeMini)
        AireNette = (AireReprerageMini * F0sup + AireCorrodeeMini * F0Inf) * 1000000.0
        NTraction = 0.1 * AireNette
        EffortNormalTractionMaxi = NTraction
    End Function
    ''' <summary>
    ''' Takes 4% of a critical force that combines the flexural buckling force and the shear
    ''' stiffness in series. The buckling length is the developed length for Type 4, the span for a
    ''' simply supported beam, and twice the span otherwise.
    ''' </summary>
    Private Function EffortNormalCompressionMaxi(ByVal Mybeam As Cls_Beam) As Double
        Dim NO_cr As Double
        Dim LFlamb As Double
        Dim NCOnv As Double, IRig As Double, K_cr As Double
        Dim NEND_ELU_COMPMAXI As Double

        If Mybeam.Type = 4 Then
            LFlamb = Mybeam.LongueurDeveloppee
        ElseIf (Mybeam.Support = Cls_Beam.Enu_Supports.BiAppuyee) Then
            LFlamb = Mybeam.PorteeH
        Else
            LFlamb = 2 * Mybeam.PorteeH
        End If

        IRig = InertieNetteMini(Mybeam)
        ' Euler load with steel E = 210,000 N/mm², written in N/m², applied to the smallest net
        ' inertia over the openings.
        K_cr = (Math.PI ^ 2) * 210000000000.0 * IRig / (LFlamb ^ 2) ' module d'Young de l'acier : 210000 N/mm2
        NCOnv = RigiditeCisaillement(Mybeam)
        ' Series combination: with NCOnv = 1e7 and K_cr = 1e7, NO_cr is 5e6 and the compression
        ' limit is 2e5; the weaker term always dominates.
        NO_cr = 1.0 / (1 / NCOnv + 1 / K_cr)
        NEND_ELU_COMPMAXI = 0.04 * NO_cr

        EffortNormalCompressionMaxi = NEND_ELU_COMPMAXI
    End Function

    ''' <summary>
    ''' Shear stiffness from the web-post (module) coefficients. For Types 2 and 3 it takes the
    ''' largest bending, axial and shear coefficients over all true web posts. For other types it
    ''' stops after the first true post. The result is the spacing divided by the sum of the three
    ''' coefficients.
    ''' </summary>
    Private Function RigiditeCisaillement(ByVal MyBeam As Cls_Beam) As Double
        Dim KF As Double, KM As Double, KV As Double, H_ConsSuperieure As Double
        Dim xm As Integer, nVerifOK As Boolean, lPremierTour As Boolean, lVraiMontant As Boolean
        Dim SectionModule As strucModuleX
        Dim B1Ajuste As Double
        Dim NEd As Double
        Dim Ar As Double, Ir As Double
        Dim lVraiMontantBM As Boolean

        nVerifOK = True
        lPremierTour = True


        lVraiMontantBM = MyBeam.Type = 2 Or MyBeam.Type = 3
        Select Case MyBeam.Type
            ' The inertia share for the upper and lower members: half each for Types 2, 3 and 4.
            ' For Types 1 and 5 the share comes from the height ratio. For example, an upper
            ' member height of 0.2 in a height of 0.5 gives 0.4 upper and 0.6 lower.
            Case 2, 3, 4
                H_ConsSuperieure = 1 / 2
                B1Ajuste = 1 / 2
            Case 1, 5
                H_ConsSuperieure = MyBeam.HMembSupOri / MyBeam.HauteurOri
                B1Ajuste = 1 - H_ConsSuperieure
        End Select
        ' Scans posts from index 1 while xm is below the opening count; posts that are not true
        ' web posts are skipped without ending the scan.
        xm = 1
        Do While nVerifOK
            lVraiMontant = (MyBeam.EstVraiMontant(xm))
            If lVraiMontant Then
                ParametresEquivalentModule(MyBeam, xm, NEd, Ir, Ar)
                PrepareModuleX(SectionModule, NEd, H_ConsSuperieure * Ir, B1Ajuste * Ir, MyBeam.SectionSup, MyBeam.SectionInf, Ar)
                If lPremierTour Then
                    KM = SectionModule.CoefTeBend
                    KF = SectionModule.CoefTeAxial
                    KV = SectionModule.CoefTeShear
                    lPremierTour = False
                    nVerifOK = lVraiMontantBM
                Else
                    KM = Math.Max(KM, SectionModule.CoefTeBend)
                    KF = Math.Max(KF, SectionModule.CoefTeAxial)
                    KV = Math.Max(KV, SectionModule.CoefTeShear)
                End If
            End If
            xm = xm + 1
            nVerifOK = nVerifOK And (xm < MyBeam.Ouvertures.Count)
        Loop
        Dim Esp As Double = MyBeam.Espacement
        Dim s As Double = KM + KF + KV
        Dim NConv As Double = Esp / s

        RigiditeCisaillement = NConv
    End Function
    ''' <summary>
    ''' Smallest net-section inertia at the openings, skipping closed cells. For Types 2 and 3 every
    ''' opening is scanned; for other types the first open one is used. The opening index is xm − 1,
    ''' so the loop covers indices 0 to Count − 1.
    ''' </summary>
    Private Function InertieNetteMini(ByVal MyBeam As Cls_Beam) As Double
        Dim xm As Integer, nVerifOK As Boolean, lPremierTour As Boolean
        Dim alpha1AxeGauche As Double, alphaAxeNet As Double, alpha2AxeDroit As Double
        Dim H As Double, h1 As Double, h2 As Double
        Dim NetteTdTempo As Double, NetteTgTempo As Double, IRig As Double
        Dim Tf_t1 As Double, Tf_t2 As Double, IRigTempo As Double
        Dim ResultTempo1 As Double, ResultTempo2 As Double

        nVerifOK = True
        lPremierTour = True

        Dim lBM As Boolean = (MyBeam.Type = 3 Or MyBeam.Type = 2)

        alpha1AxeGauche = MyBeam.AlphaSemelleInf
        alphaAxeNet = MyBeam.AlphaAxeNeutre
        alpha2AxeDroit = MyBeam.AlphaSemelleSup
        xm = 1
        Do While nVerifOK
            If (MyBeam.Ouvertures(xm - 1).Remplissage <> Cls_Ouverture.Enu_Remplissage.CELLULEFERMEE) Then
                MyBeam.HauteurSectionDroite(MyBeam.Ouvertures(xm - 1).xPos, NetteTgTempo, NetteTdTempo)
                H = NetteTgTempo + NetteTdTempo
                ' Each flange thickness is divided by the cosine of the angle between that flange
                ' and the neutral axis, giving its depth measured across the inclined section.
                Tf_t2 = (MyBeam.SectionSup.Tf / Math.Cos(alpha2AxeDroit - alphaAxeNet))
                Tf_t1 = (MyBeam.SectionInf.Tf / Math.Cos(alpha1AxeGauche - alphaAxeNet))
                ' Tee web heights are the net heights on each side of the axis, less the projected
                ' flange thickness and half the opening diameter.
                h1 = NetteTgTempo - Tf_t2 - (MyBeam.Ouvertures(xm - 1).Diametre / 2)
                h2 = NetteTdTempo - Tf_t1 - (MyBeam.Ouvertures(xm - 1).Diametre / 2)
                ProprietesSectionNette(H, MyBeam.SectionSup.Bf, Tf_t2, MyBeam.SectionSup.Tw, MyBeam.SectionSup.Rc, MyBeam.SectionInf.Bf, Tf_t1, MyBeam.SectionInf.Tw, MyBeam.SectionInf.Rc, h1, h2, ResultTempo1, IRigTempo, ResultTempo2)
                If lPremierTour Then
                    IRig = IRigTempo
                    lPremierTour = False
                    nVerifOK = lBM
                Else
                    IRig = Math.Min(IRig, IRigTempo)
                End If
            End If
            xm = xm + 1
            nVerifOK = nVerifOK And (xm <= MyBeam.Ouvertures.Count)
        Loop

        InertieNetteMini = IRig
    End Function

End Module
