Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic

Partial Module Mod_NoteDeCalcul

    'Objet dictionnaire contenant "mot clef,valeur"

    ''' <summary>
    ''' Writes the header row of a seven-column table: index i, abscissa x in the current length
    ''' unit (tabUnitLongueur(0)), then five ratio columns. The column widths are summed first,
    ''' because InitialiseLigne receives the total table width along with the column count. LargCol
    ''' must hold at least NCOL entries, and the cells below read indexes 0 to 6, so it must hold at
    ''' least seven.
    ''' </summary>
    Private Sub EnteteTableauCompleteLWO_Brutes(ByVal LargCol() As Single, ByVal NCOL As Integer)

        Dim LargTot As Single = 0
        Dim TailleTxt As Integer
        Dim i As Integer

        ' Opens the table block that the caller later ends with FinTableau. Every header must
        ' therefore be followed by rows and a matching FinTableau.
        AddLigneNDC("\TABLEAU 15")

        ' The total width is the sum of the first NCOL widths. For example, five columns of 8 plus
        ' 5 and 8 give 53.
        For i = 0 To NCOL - 1
            LargTot = LargTot + LargCol(i)
        Next i

        TailleTxt = 5

        ' The header row uses the taller header height and three True flags. Body rows call
        ' InitialiseLigne with only the count and HLIGNE.
        InitialiseLigne(NCOL, HLIGNEENTETE, LargTot, True, True, True)

        AddCellule(LargCol(0), TailleTxt, PositionTexteInCell.Centre, "i")
        AddCellule(LargCol(1), TailleTxt, PositionTexteInCell.Centre, "x (" & tabUnitLongueur(0) & ")")
        ' Ratio headers use text size 4, while the plain "i" and "x" headers use TailleTxt (5).
        AddCellule(LargCol(2), 4, PositionTexteInCell.Centre, "\SG\s\-M\=")
        AddCellule(LargCol(3), 4, PositionTexteInCell.Centre, "\SG\s\-V\=")
        AddCellule(LargCol(4), 4, PositionTexteInCell.Centre, "\SG\s\-MV\=")
        AddCellule(LargCol(5), 4, PositionTexteInCell.Centre, "\SG\s\-Vb\=")
        AddCellule(LargCol(6), 4, PositionTexteInCell.Centre, "\SG\s\-Mvb\=")

    End Sub

    ''' <summary>
    ''' Writes one table row per opening of MyBeam for load combination iComb and verification
    ''' iVerif. Each of the seven ratio columns reads TabRatio(iComb, i) from a different result
    ''' object of VerificationsLWO(iVerif). The order of the cells must match the header order in
    ''' EnteteTableauCompleteLWO_Ouvertures, or the values end up under the wrong titles. With no
    ''' openings, only the caption, the header and the table end are written.
    ''' </summary>
    Private Sub EditionCompleteELULWO_Ouvertures(ByVal MyBeam As Cls_Beam, ByVal iComb As Integer, ByVal iVerif As Integer)

        ' Eight column widths: a narrow index column of 5, then seven ratio columns of 8. The
        ' table is 61 wide in total.
        Dim LargeurColonne(0 To 8 - 1) As Single

        LargeurColonne(0) = 5
        LargeurColonne(1) = 8
        LargeurColonne(2) = 8
        LargeurColonne(3) = 8
        LargeurColonne(4) = 8
        LargeurColonne(5) = 8
        LargeurColonne(6) = 8
        LargeurColonne(7) = 8

        ' The caption comes from BlocELU, so BlocELU must be filled before this is called.
        AddLigneNDC("\T15\I\G" & BlocELU("LWOCOMPOPEN") & "\i\g")

        ' The header must come before the loop, because FinTableau at the end and the page-break
        ' branch both assume a table is open.
        EnteteTableauCompleteLWO_Ouvertures(LargeurColonne, 8)

        For i As Integer = 0 To MyBeam.Ouvertures.Count - 1

            ' On overflow the open table is closed, the page is broken and the header is written
            ' again. Each page then starts with column titles. The check runs before a row is
            ' added, so the row that triggers it goes on the new page.
            If nbLignes > 56 Then
                FinTableau()
                SautePage()
                EnteteTableauCompleteLWO_Ouvertures(LargeurColonne, 8)
            End If

            InitialiseLigne(8, HLIGNE)

            ' The opening number is shown 1-based, while i indexes Ouvertures and the second
            ' dimension of TabRatio from 0.
            AddCellule(LargeurColonne(0), 15, PositionTexteInCell.Centre, CStr(i + 1))
            ' Every ratio is formatted as dimensionless through GetStringInUnit with the same
            ' arguments, so all seven columns share one format.
            AddCellule(LargeurColonne(1), 12, PositionTexteInCell.Centre, GetStringInUnit(MyBeam.VerificationsLWO(iVerif).ELU_OuvGlobalM.TabRatio(iComb, i), Enu_TypeVariable.SansDimension, 4, 3, False))
            AddCellule(LargeurColonne(2), 12, PositionTexteInCell.Centre, GetStringInUnit(MyBeam.VerificationsLWO(iVerif).ELU_OuvGlobalV.TabRatio(iComb, i), Enu_TypeVariable.SansDimension, 4, 3, False))
            AddCellule(LargeurColonne(3), 12, PositionTexteInCell.Centre, GetStringInUnit(MyBeam.VerificationsLWO(iVerif).ELU_OuvGlobalMV.TabRatio(iComb, i), Enu_TypeVariable.SansDimension, 4, 3, False))
            ' The out-of-plane buckling result goes under the "b,op" header, and the in-plane
            ' result in the next column goes under "b,ip".
            AddCellule(LargeurColonne(4), 12, PositionTexteInCell.Centre, GetStringInUnit(MyBeam.VerificationsLWO(iVerif).ELU_OuvGlobalNBucklingOP.TabRatio(iComb, i), Enu_TypeVariable.SansDimension, 4, 3, False))
            AddCellule(LargeurColonne(5), 12, PositionTexteInCell.Centre, GetStringInUnit(MyBeam.VerificationsLWO(iVerif).ELU_OuvGlobalNBucklingIP.TabRatio(iComb, i), Enu_TypeVariable.SansDimension, 4, 3, False))
            AddCellule(LargeurColonne(6), 12, PositionTexteInCell.Centre, GetStringInUnit(MyBeam.VerificationsLWO(iVerif).ELU_OuvVierendeel.TabRatio(iComb, i), Enu_TypeVariable.SansDimension, 4, 3, False))
            AddCellule(LargeurColonne(7), 12, PositionTexteInCell.Centre, GetStringInUnit(MyBeam.VerificationsLWO(iVerif).ELU_OuvFlambWeb.TabRatio(iComb, i), Enu_TypeVariable.SansDimension, 4, 3, False))

        Next i

        ' Closes the last table, whether or not a page break happened inside the loop.
        FinTableau()

    End Sub

    ''' <summary>
    ''' Header row for the eight-column openings table. The width summing and row setup are the same
    ''' as in the seven-column header. The labels are, in order, the index, then the Mo, Vo, MVo,
    ''' b,op, b,ip, Vier and bw ratios read by EditionCompleteELULWO_Ouvertures. LargCol needs at
    ''' least eight entries.
    ''' </summary>
    Private Sub EnteteTableauCompleteLWO_Ouvertures(ByVal LargCol() As Single, ByVal NCOL As Integer)

        Dim LargTot As Single = 0
        Dim TailleTxt As Integer
        Dim i As Integer

        AddLigneNDC("\TABLEAU 15")

        For i = 0 To NCOL - 1
            LargTot = LargTot + LargCol(i)
        Next i

        TailleTxt = 5

        InitialiseLigne(NCOL, HLIGNEENTETE, LargTot, True, True, True)

        AddCellule(LargCol(0), TailleTxt, PositionTexteInCell.Centre, "i")
        AddCellule(LargCol(1), 4, PositionTexteInCell.Centre, "\SG\s\-Mo\=")
        AddCellule(LargCol(2), 4, PositionTexteInCell.Centre, "\SG\s\-Vo\=")
        AddCellule(LargCol(3), 4, PositionTexteInCell.Centre, "\SG\s\-MVo\=")
        AddCellule(LargCol(4), 4, PositionTexteInCell.Centre, "\SG\s\-b,op\=")
        AddCellule(LargCol(5), 4, PositionTexteInCell.Centre, "\SG\s\-b,ip\=")
        AddCellule(LargCol(6), 4, PositionTexteInCell.Centre, "\SG\s\-Vier\=")
        AddCellule(LargCol(7), 4, PositionTexteInCell.Centre, "\SG\s\-bw\=")

    End Sub

    ''' <summary>
    ''' Builds a catalogue sheet for one section and shows it in the report dialog. The sheet has
    ''' the range and profile names, a drawing built from the first five values of ValDimension, and
    ''' a four-column property table. Titre needs three entries, and ValDimension needs five.
    ''' Propriete and ValPropriete are read in parallel by index. The symbol and unit lists have
    ''' twelve entries, so more than twelve properties raise ArgumentOutOfRangeException.
    ''' </summary>
    Public Sub AAA_EditionCATALOGUE(ByVal Gamme As String, ByVal Profile As String, ByVal ValDimension As List(Of Double), ByVal Propriete As List(Of String), ByVal ValPropriete As List(Of String), ByVal Titre As List(Of String))

        'nouveau document
        MyNote = New Cls_Rapport("Arial", 1.5, 3, 3)

        ' Symbol list, parallel by index with TabCharUnit. Entry i labels row i of the property
        ' table, so Propriete must follow the same order: weight, area, then the y-axis, z-axis
        ' and torsion properties.
        Dim TabCharDimension As List(Of String)
        Dim TabCharUnit As List(Of String)
        Dim i As Integer

        TabCharDimension = New List(Of String)
        TabCharDimension.Add("G")
        TabCharDimension.Add("A")
        TabCharDimension.Add("I\-y\=")
        TabCharDimension.Add("W\-el.y\=")
        TabCharDimension.Add("W\-pl.y\=")
        TabCharDimension.Add("i\-y\=")
        TabCharDimension.Add("A\-vz\=")
        TabCharDimension.Add("I\-z\=")
        TabCharDimension.Add("W\-el.z\=")
        TabCharDimension.Add("W\-pl.z\=")
        TabCharDimension.Add("i\-z\=")
        TabCharDimension.Add("I\-t\=")

        ' Unit list with one unit per symbol at the same index. For example, index 0 pairs "G"
        ' with "kg/m".
        TabCharUnit = New List(Of String)
        TabCharUnit.Add("kg/m")
        TabCharUnit.Add("cm\+2\=")
        TabCharUnit.Add("cm\+4\=")
        TabCharUnit.Add("cm\+3\=")
        TabCharUnit.Add("cm\+3\=")
        TabCharUnit.Add("cm")
        TabCharUnit.Add("cm\+2\=")
        TabCharUnit.Add("cm\+4\=")
        TabCharUnit.Add("cm\+3\=")
        TabCharUnit.Add("cm\+3\=")
        TabCharUnit.Add("cm")
        TabCharUnit.Add("cm\+4\=")

        Dim TabCharDimPoutre As New List(Of String)

        TabCharDimPoutre.Add("h\-t\=")
        TabCharDimPoutre.Add("b\-f\=")
        TabCharDimPoutre.Add("t\-f\=")
        TabCharDimPoutre.Add("t\-w\=")
        TabCharDimPoutre.Add("r\-c\=")

        SautePage()

        AddTitre(1, Titre(0))

        SauteLigne()

        AddLigneNDC("\T15- Gamme : " & Gamme)
        AddLigneNDC("\T15- Profile : " & Profile)

        AddTitre(1, Titre(1))

        ' The drawing line passes three fixed numbers followed by the five dimension values. The
        ' values are turned into text by Double-to-String conversion, which follows the current
        ' culture's number format.
        AddLigneNDC("\IMG CATALOG 30 40 25 " & ValDimension(0) & " " & ValDimension(1) & " " & ValDimension(2) & " " & ValDimension(3) & " " & ValDimension(4))

        AddTitre(1, Titre(2))

        SauteLigne()

        ' Opens the property table, which FinTableau closes after the loop.
        AddLigneNDC("\TABLEAU 20")

        ' Writes one row per entry of Propriete. With an empty list, only the table opening and
        ' closing are written.
        For i = 0 To Propriete.Count - 1
            ' Each row has four cells, 10 + 30 + 10 + 10 = 60 wide, at a row height of 1.9.
            InitialiseLigne(4, 1.9)
            ' Only the symbol cell uses AddCelluleFond. The name, value and unit cells use
            ' AddCellule.
            AddCelluleFond(10, 15, PositionTexteInCell.Centre, TabCharDimension(i))
            AddCellule(30, 15, PositionTexteInCell.Centre, Propriete(i))
            AddCellule(10, 15, PositionTexteInCell.Centre, ValPropriete(i))
            AddCellule(10, 15, PositionTexteInCell.Centre, TabCharUnit(i))
        Next i
        FinTableau()

        ' The language and options buttons are hidden before the modal dialog opens, so the
        ' preview offers neither for this sheet.
        Frm_NoteCalcul.Btn_Langue.Visible = False
        Frm_NoteCalcul.Btn_Options.Visible = False
        ' ShowDialog blocks until the preview closes. Only then are the form and MyNote disposed,
        ' so the report stays alive while it is displayed.
        Frm_NoteCalcul.ShowDialog()
        Frm_NoteCalcul.Dispose()

        MyNote.Dispose()

    End Sub

    ''' <summary>
    ''' Builds the building-information summary for one beam and shows it. The layout is a title, a
    ''' dimensions section, a structural section, an identification section and, for types 5 and 9,
    ''' a mixed section. The dimensions and structural helpers are both chosen from MyBeam.Type.
    ''' Every text value comes from the Bloc parameter, which hides the module field of the same
    ''' name here and is handed explicitly to each helper. Every key a helper reads must exist in
    ''' it.
    ''' </summary>
    Public Sub GenereNdCBIM(ByVal MyBeam As Cls_Beam, ByVal Bloc As Dictionary(Of String, String))

        'nouveau document
        MyNote = New Cls_Rapport("Arial", 1.5, 3, 3)

        SautePage()

        AddTitre(1, Bloc("NDCTITLE"))

        AddTitre(2, Bloc("NDCDIMENSIONS"))

        ' Types 1 and 5 share the straight layout, and types 8 and 9 share the LWO layout. A type
        ' outside 1 to 5, 8 and 9 gets the section heading with no lines under it.
        Select Case MyBeam.Type
            Case 1, 5
                GenereNdCBIMGeometrieDroite(MyBeam, Bloc)
            Case 3
                GenereNdCBIMGeometrieDoubleP(MyBeam, Bloc)
            Case 2
                GenereNdCBIMGeometrieMonoP(MyBeam, Bloc)
            Case 8, 9
                GenereNdCBIMGeometrieLWO(MyBeam, Bloc)
            Case 4
                GenereNdCBIMGeometrieCurved(MyBeam, Bloc)
        End Select

        AddTitre(2, Bloc("NDCSTRUCTURAL"))

        ' Types 2 and 3 have separate geometry helpers, but both use GenereNdCBIMStructuralPente
        ' here.
        Select Case MyBeam.Type
            Case 1, 5
                GenereNdCBIMStructuralDroite(MyBeam, Bloc)
            Case 3
                GenereNdCBIMStructuralPente(MyBeam, Bloc)
            Case 2
                GenereNdCBIMStructuralPente(MyBeam, Bloc)
            Case 8, 9
                GenereNdCBIMStructuralLWO(MyBeam, Bloc)
            Case 4
                GenereNdCBIMStructuralCourbe(MyBeam, Bloc)
        End Select

        AddTitre(2, Bloc("NDCIDENT"))

        ' The identification lines follow the same pattern as the helpers: a fixed label, the
        ' "\T30" code, then the matching text from Bloc.
        AddLigneNDC("\T12\IDesignStandart\i\T30" & Bloc("SDSTD"))
        AddLigneNDC("\T12\IEPD\i\T30" & Bloc("SEPD"))
        AddLigneNDC("\T12\IEmailAssist\i\T30" & Bloc("SEMAIL"))
        AddLigneNDC("\T12\IExecutionClass\i\T30" & Bloc("SCLASSX"))
        AddLigneNDC("\T12\IIDProd\i\T30" & Bloc("SIDPROD"))
        AddLigneNDC("\T12\ISurfaceFinishing\i\T30" & Bloc("SSURFF"))

        ' Types 5 and 9 get the mixed section in addition to their straight or LWO sections above.
        Select Case MyBeam.Type
            Case 5, 9
                GenereNdCBIMMixte(Bloc)
        End Select

        Frm_NoteCalcul.Btn_Langue.Visible = False
        Frm_NoteCalcul.Btn_Options.Visible = False
        Frm_NoteCalcul.ShowDialog()
        Frm_NoteCalcul.Dispose()

        MyNote.Dispose()

    End Sub

    ''' <summary>
    ''' Geometry lines for type 3. The chord heights, bottom and top, and the section height are
    ''' each given at the center and at the end. These are followed by the opening, post and section
    ''' dimensions. MyBeam is not read.
    ''' </summary>
    Private Sub GenereNdCBIMGeometrieDoubleP(ByVal MyBeam As Cls_Beam, ByVal Bloc As Dictionary(Of String, String))


        AddLigneNDC("\T12\IL\i\T30" & Bloc("SLENGTH"))
        AddLigneNDC("\T12\Ihbot,center\i\T30" & Bloc("SCHORDHBCENTER"))
        AddLigneNDC("\T12\Ihbot,end\i\T30" & Bloc("SCHORDHBEND"))
        AddLigneNDC("\T12\Ihtop,center\i\T30" & Bloc("SCHORDHTCENTER"))
        AddLigneNDC("\T12\Ihtop,end\i\T30" & Bloc("SCHORDHTEND"))
        AddLigneNDC("\T12\Ihcenter\i\T30" & Bloc("SHSECTIONC"))
        AddLigneNDC("\T12\Ihend\i\T30" & Bloc("SHSECTIONEND"))
        AddLigneNDC("\T12\Id\i\T30" & Bloc("SOPEND"))
        AddLigneNDC("\T12\In0\i\T30" & Bloc("SN0"))
        AddLigneNDC("\T12\Is\i\T30" & Bloc("SOPENS"))
        AddLigneNDC("\T12\Itring\i, \Iwring\i\T30" & Bloc("SANNULARST"))
        AddLigneNDC("\T12\Ix0\i\T30" & Bloc("SOPENX0"))
        AddLigneNDC("\T12\Iw\i\T30" & Bloc("SPOSTW"))
        AddLigneNDC("\T12\Iwleft\i, \Iwright\i\T30" & Bloc("SPOSTLR"))
        AddLigneNDC("\T12\Ibf\i\T30" & Bloc("SSECTIONBF"))
        AddLigneNDC("\T12\Itf\i\T30" & Bloc("SSECTIONTF"))
        AddLigneNDC("\T12\Itw\i\T30" & Bloc("SSECTIONTW"))
        AddLigneNDC("\T12\Irc\i\T30" & Bloc("SSECTIONRC"))

    End Sub

    ''' <summary>
    ''' Geometry lines for type 2. The chord heights are given as left/right pairs, followed by the
    ''' same opening, post and section lines as type 3. MyBeam is not read.
    ''' </summary>
    Private Sub GenereNdCBIMGeometrieMonoP(ByVal MyBeam As Cls_Beam, ByVal Bloc As Dictionary(Of String, String))

        AddLigneNDC("\T12\IL\i\T30" & Bloc("SLENGTH"))
        AddLigneNDC("\T12\Ihbot,l\i, \Ihbot,r\i\T30" & Bloc("SCHORDHBLR"))
        AddLigneNDC("\T12\Ihtop,r\i, \Ihtop,l\i\T30" & Bloc("SCHORDHTLR"))
        AddLigneNDC("\T12\Iht,r\i, \Iht,l\i\T30" & Bloc("SCHORDHLR"))
        AddLigneNDC("\T12\Id\i\T30" & Bloc("SOPEND"))
        AddLigneNDC("\T12\In0\i\T30" & Bloc("SN0"))
        AddLigneNDC("\T12\Is\i\T30" & Bloc("SOPENS"))
        AddLigneNDC("\T12\Itring\i, \Iwring\i\T30" & Bloc("SANNULARST"))
        AddLigneNDC("\T12\Ix0\i\T30" & Bloc("SOPENX0"))
        AddLigneNDC("\T12\Iw\i\T30" & Bloc("SPOSTW"))
        AddLigneNDC("\T12\Iwleft\i, \Iwright\i\T30" & Bloc("SPOSTLR"))
        AddLigneNDC("\T12\Ibf\i\T30" & Bloc("SSECTIONBF"))
        AddLigneNDC("\T12\Itf\i\T30" & Bloc("SSECTIONTF"))
        AddLigneNDC("\T12\Itw\i\T30" & Bloc("SSECTIONTW"))
        AddLigneNDC("\T12\Irc\i\T30" & Bloc("SSECTIONRC"))

    End Sub

    ''' <summary>
    ''' Geometry lines for types 1 and 5. MyBeam.Decoupe decides three things: whether yield
    ''' strength is a top/bottom pair or a single value, whether y0 is listed, and which set of
    ''' section dimensions appears.
    ''' </summary>
    Private Sub GenereNdCBIMGeometrieDroite(ByVal MyBeam As Cls_Beam, ByVal Bloc As Dictionary(Of String, String))

        AddLigneNDC("\T12\IL\i\T30" & Bloc("SLENGTH"))

        ' PoutrelleACB shows the top and bottom yield values together. Every other Decoupe value
        ' shows the single SYIELDS line.
        If MyBeam.Decoupe = Cls_Beam.Enu_TypeDecoupe.PoutrelleACB Then
            AddLigneNDC("\T12\Ify,top\i, \Ify,bot\i\T30" & Bloc("SYIELDSTB"))
        Else
            AddLigneNDC("\T12\Ify\i\T30" & Bloc("SYIELDS"))
        End If

        AddLigneNDC("\T12\Ihtop\i, \Ihbot\i\T30" & Bloc("SCHORDHTB"))
        AddLigneNDC("\T12\Ih\i\T30" & Bloc("SCHORDH"))
        AddLigneNDC("\T12\Id\i\T30" & Bloc("SOPEND"))
        AddLigneNDC("\T12\In0\i\T30" & Bloc("SN0"))
        AddLigneNDC("\T12\Is\i\T30" & Bloc("SOPENS"))
        AddLigneNDC("\T12\Itring\i, \Iwring\i\T30" & Bloc("SANNULARST"))
        AddLigneNDC("\T12\Ix0\i\T30" & Bloc("SOPENX0"))

        ' The y0 line is written only for SmartBeam.
        If MyBeam.Decoupe = Cls_Beam.Enu_TypeDecoupe.SmartBeam Then
            AddLigneNDC("\T12\Iy0\i\T30" & Bloc("SOPENY0"))
        End If

        AddLigneNDC("\T12\Iw\i\T30" & Bloc("SPOSTW"))
        AddLigneNDC("\T12\Iwleft\i, \Iwright\i\T30" & Bloc("SPOSTLR"))

        ' PoutrelleACB lists top and bottom section dimensions, and SmartBeam lists single values.
        ' Any other Decoupe value writes no section-dimension lines.
        Select Case MyBeam.Decoupe
            Case Cls_Beam.Enu_TypeDecoupe.PoutrelleACB
                AddLigneNDC("\T12\Ibf,top\i;  \Ibf,bot\i\T30" & Bloc("SSECTIONBFTB"))
                AddLigneNDC("\T12\Itf,top\i;  \Itf,bot\i\T30" & Bloc("SSECTIONTFTB"))
                AddLigneNDC("\T12\Itw,top\i;  \Itw,bot\i\T30" & Bloc("SSECTIONTWTB"))
                AddLigneNDC("\T12\Irc,top\i;  \Irc,bot\i\T30" & Bloc("SSECTIONRCTB"))
            Case Cls_Beam.Enu_TypeDecoupe.SmartBeam
                AddLigneNDC("\T12\Ibf\i\T30" & Bloc("SSECTIONBF"))
                AddLigneNDC("\T12\Itf\i\T30" & Bloc("SSECTIONTF"))
                AddLigneNDC("\T12\Itw\i\T30" & Bloc("SSECTIONTW"))
                AddLigneNDC("\T12\Irc\i\T30" & Bloc("SSECTIONRC"))
        End Select

    End Sub

    ''' <summary>
    ''' Geometry lines for types 8 and 9. Only the length, n0, x0 and the four section dimensions
    ''' are listed, with no opening diameter, spacing or post widths.
    ''' </summary>
    Private Sub GenereNdCBIMGeometrieLWO(ByVal MyBeam As Cls_Beam, ByVal Bloc As Dictionary(Of String, String))

        AddLigneNDC("\T12\IL\i\T30" & Bloc("SLENGTH"))
        AddLigneNDC("\T12\In0\i\T30" & Bloc("SN0"))
        AddLigneNDC("\T12\Ix0\i\T30" & Bloc("SOPENX0"))
        AddLigneNDC("\T12\Ibf\i\T30" & Bloc("SSECTIONBF"))
        AddLigneNDC("\T12\Itf\i\T30" & Bloc("SSECTIONTF"))
        AddLigneNDC("\T12\Itw\i\T30" & Bloc("SSECTIONTW"))
        AddLigneNDC("\T12\Irc\i\T30" & Bloc("SSECTIONRC"))

    End Sub

    ''' <summary>
    ''' Geometry lines for type 4. The section dimensions come before the chord heights and post
    ''' widths.
    ''' </summary>
    Private Sub GenereNdCBIMGeometrieCurved(ByVal MyBeam As Cls_Beam, ByVal Bloc As Dictionary(Of String, String))

        AddLigneNDC("\T12\IL\i\T30" & Bloc("SLENGTH"))
        AddLigneNDC("\T12\Id\i\T30" & Bloc("SOPEND"))
        AddLigneNDC("\T12\In0\i\T30" & Bloc("SN0"))
        AddLigneNDC("\T12\Is\i\T30" & Bloc("SOPENS"))
        AddLigneNDC("\T12\Itring\i, \Iwring\i\T30" & Bloc("SANNULARST"))
        AddLigneNDC("\T12\Ibf\i\T30" & Bloc("SSECTIONBF"))
        AddLigneNDC("\T12\Itf\i\T30" & Bloc("SSECTIONTF"))
        AddLigneNDC("\T12\Itw\i\T30" & Bloc("SSECTIONTW"))
        AddLigneNDC("\T12\Irc\i\T30" & Bloc("SSECTIONRC"))
        AddLigneNDC("\T12\Ihtop\i, \Ihbot\i\T30" & Bloc("SCHORDHTB"))
        AddLigneNDC("\T12\Ih\i\T30" & Bloc("SCHORDH"))
        AddLigneNDC("\T12\Iw\i\T30" & Bloc("SPOSTW"))
        AddLigneNDC("\T12\Iwleft\i, \Iwright\i\T30" & Bloc("SPOSTLR"))

    End Sub

    ''' <summary>
    ''' Structural lines for types 8 and 9. The net inertia is read from SINETLWO instead of SINET,
    ''' and rrect is added after the gross inertia.
    ''' </summary>
    Private Sub GenereNdCBIMStructuralLWO(ByVal MyBeam As Cls_Beam, ByVal Bloc As Dictionary(Of String, String))

        AddLigneNDC("\T12\IGrade\i\T30" & Bloc("SGRADE"))
        AddLigneNDC("\T12\IQuality\i\T30" & Bloc("SQUALITY"))
        AddLigneNDC("\T12\IProfil\i\T30" & Bloc("SPROFIL"))
        AddLigneNDC("\T12\IInet\i\T30" & Bloc("SINETLWO"))
        AddLigneNDC("\T12\IIgross\i\T30" & Bloc("SIGROSS"))
        AddLigneNDC("\T12\Irrect\i\T30" & Bloc("SRRECT"))
        AddLigneNDC("\T12\ISp,beam\i\T30" & Bloc("SSPBEAM"))
        AddLigneNDC("\T12\ISp2,beam\i\T30" & Bloc("SSP2BEAM"))
        AddLigneNDC("\T12\IComposite\i\T30" & Bloc("SCOMPOSITE"))
        AddLigneNDC("\T12\Imbeam\i\T30" & Bloc("SMBEAM"))
        AddLigneNDC("\T12\I\Sm\sbeam\i\T30" & Bloc("SMUBEAM"))
        AddLigneNDC("\T12\Iprecamber\i\T30" & Bloc("SPRECAMBER"))
        AddLigneNDC("\T12\IRcurvature\i\T30" & Bloc("SRCURVATURE") & " (" & Bloc("SRMINUS1") & ")")

    End Sub

    ''' <summary>
    ''' Structural lines for types 1 and 5. Grade, quality and profile follow Decoupe: top/bottom
    ''' pairs for PoutrelleACB, single values for SmartBeam, and nothing for any other value. The
    ''' remaining lines are common.
    ''' </summary>
    Private Sub GenereNdCBIMStructuralDroite(ByVal MyBeam As Cls_Beam, ByVal Bloc As Dictionary(Of String, String))

        Select Case MyBeam.Decoupe

            Case Cls_Beam.Enu_TypeDecoupe.PoutrelleACB
                AddLigneNDC("\T12\IGradetop\i;  \IGradebot\i\T30" & Bloc("SGRADETB"))
                AddLigneNDC("\T12\IQualitytop\i;  \IQualitybot\i\T30" & Bloc("SQUALITYTB"))
                AddLigneNDC("\T12\IProfiltop\i;  \IProfilbot\i\T30" & Bloc("SPROFILTB"))

            Case Cls_Beam.Enu_TypeDecoupe.SmartBeam
                AddLigneNDC("\T12\IGrade\i\T30" & Bloc("SGRADE"))
                AddLigneNDC("\T12\IQuality\i\T30" & Bloc("SQUALITY"))
                AddLigneNDC("\T12\IProfil\i\T30" & Bloc("SPROFIL"))
        End Select

        AddLigneNDC("\T12\ISymChord\i\T30" & Bloc("SSYMCHORD"))
        AddLigneNDC("\T12\IInet\i\T30" & Bloc("SINET"))
        AddLigneNDC("\T12\IIgross\i\T30" & Bloc("SIGROSS"))
        AddLigneNDC("\T12\ISp,beam\i\T30" & Bloc("SSPBEAM"))
        AddLigneNDC("\T12\ISp2,beam\i\T30" & Bloc("SSP2BEAM"))
        AddLigneNDC("\T12\IComposite\i\T30" & Bloc("SCOMPOSITE"))
        AddLigneNDC("\T12\Imbeam\i\T30" & Bloc("SMBEAM"))

        If tabPoutres(iPoutreEnCours).Decoupe = Cls_Beam.Enu_TypeDecoupe.PoutrelleACB Then
            AddLigneNDC("\T12\Iaw\i\T30" & Bloc("SAW"))
        End If

        AddLigneNDC("\T12\I\Sm\sbeam\i\T30" & Bloc("SMUBEAM"))
        AddLigneNDC("\T12\Iprecamber\i\T30" & Bloc("SPRECAMBER"))
        ' The curvature value is followed by the SRMINUS1 text in parentheses.
        AddLigneNDC("\T12\IRcurvature\i\T30" & Bloc("SRCURVATURE") & " (" & Bloc("SRMINUS1") & ")")
        AddLigneNDC("\T12\IOpenType\i\T30" & Bloc("SOPENTYPE"))

        If MyBeam.Type = 2 Then AddLigneNDC("\T12\IlTopFHoriz\i\T30" & Bloc("SFHORIZ"))

    End Sub

    ''' <summary>
    ''' Structural lines for type 4. The aw line is always written, and the curvature line has no
    ''' parenthesised suffix.
    ''' </summary>
    Private Sub GenereNdCBIMStructuralCourbe(ByVal MyBeam As Cls_Beam, ByVal Bloc As Dictionary(Of String, String))

        AddLigneNDC("\T12\IGrade\i\T30" & Bloc("SGRADE"))
        AddLigneNDC("\T12\IQuality\i\T30" & Bloc("SQUALITY"))
        AddLigneNDC("\T12\IProfil\i\T30" & Bloc("SPROFIL"))
        AddLigneNDC("\T12\ISymChord\i\T30" & Bloc("SSYMCHORD"))
        AddLigneNDC("\T12\ISp,beam\i\T30" & Bloc("SSPBEAM"))
        AddLigneNDC("\T12\ISp2,beam\i\T30" & Bloc("SSP2BEAM"))
        AddLigneNDC("\T12\Imbeam\i\T30" & Bloc("SMBEAM"))
        AddLigneNDC("\T12\Iaw\i\T30" & Bloc("SAW"))
        AddLigneNDC("\T12\I\Sm\sbeam\i\T30" & Bloc("SMUBEAM"))
        AddLigneNDC("\T12\Iprecamber\i\T30" & Bloc("SPRECAMBER"))
        AddLigneNDC("\T12\IRcurvature\i\T30" & Bloc("SRCURVATURE"))

    End Sub

    ''' <summary>
    ''' Structural lines shared by types 2 and 3. The yield strength appears here as a single value,
    ''' after the profile.
    ''' </summary>
    Private Sub GenereNdCBIMStructuralPente(ByVal MyBeam As Cls_Beam, ByVal Bloc As Dictionary(Of String, String))

        AddLigneNDC("\T12\IGrade\i\T30" & Bloc("SGRADE"))
        AddLigneNDC("\T12\IQuality\i\T30" & Bloc("SQUALITY"))
        AddLigneNDC("\T12\IProfil\i\T30" & Bloc("SPROFIL"))
        AddLigneNDC("\T12\Ify\i\T30" & Bloc("SYIELDS"))
        AddLigneNDC("\T12\ISp,beam\i\T30" & Bloc("SSPBEAM"))
        AddLigneNDC("\T12\ISp2,beam\i\T30" & Bloc("SSP2BEAM"))
        AddLigneNDC("\T12\IComposite\i\T30" & Bloc("SCOMPOSITE"))
        AddLigneNDC("\T12\Imbeam\i\T30" & Bloc("SMBEAM"))

        If tabPoutres(iPoutreEnCours).Decoupe = Cls_Beam.Enu_TypeDecoupe.PoutrelleACB Then
            AddLigneNDC("\T12\Iaw\i\T30" & Bloc("SAW"))
        End If

        ' Pente ends at precamber, with no curvature line.
        AddLigneNDC("\T12\I\Sm\sbeam\i\T30" & Bloc("SMUBEAM"))
        AddLigneNDC("\T12\Iprecamber\i\T30" & Bloc("SPRECAMBER"))

    End Sub

End Module
