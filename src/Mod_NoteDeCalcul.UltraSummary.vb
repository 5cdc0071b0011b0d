Imports LorlaZo.Mod_Declarations
Imports LorlaZo.Mod_Sections.RegleSigma
Imports System.Math

Partial Module Mod_NoteDeCalcul
#Region "Constantes"
#End Region

#Region "Variables"
#End Region

#Region "Section ELU"
    ''' <summary>
    ''' Writes the ultimate-limit summary table. Rows are grouped into net section, web shear,
    ''' posts, gross section and, where it applies, lateral buckling. Each row holds a label with
    ''' the governing position and combination, a symbol, and the ratio from Verifications(0). A
    ''' second ratio from Verifications(1) is added when lDeuxPages is set.
    ''' </summary>
    Private Sub EditionUltraSyntheseELU(ByVal MyBeam As Cls_Beam)
        Dim IndiceRef As Integer
        Dim Debut As Integer
        Dim lVoile, lDeuxPages As Boolean
        Dim PosCol() As Integer

        ' Four column positions: label, symbol, first ratio and second ratio.
        ' PrepaTableauSyntheseELU receives them before any row is placed.
        PosCol = New Integer() {0, 0, 0, 0}
        lVoile = True
        lDeuxPages = False
        IndiceRef = 0

        ' The section title is forced to upper case whatever the case of the dictionary text.
        AddTitre(1, BlocELU("TITLE").ToUpper)
        ' Debut, PosCol, IndiceRef and lDeuxPages are handed to PrepaTableauSyntheseELU here.
        ' Every row below then uses them for its start cell, column positions and whether a fourth
        ' column is written.
        PrepaTableauSyntheseELU(MyBeam, Debut, PosCol, IndiceRef, lDeuxPages)

        ' Opens the summary table. Every path out of this routine, including the early return,
        ' ends with FinTableau so the table is always closed.
        AddLigneNDC("\TABLEAU 12")
        ' Composite beams get an extra leading part from DebutTableauMixteUltraELU before the
        ' net-section rows.
        If MyBeam.Type = Cls_Beam.Enu_TypeBeam.PoutreMixte Then
            DebutTableauMixteUltraELU(MyBeam, Debut, PosCol, IndiceRef, lDeuxPages, lVoile)
            ' If lVoile is False after the composite part, the table is closed right away. None of
            ' the net-section, web, post, gross or buckling rows are written in that case.
            If Not lVoile Then
                FinTableau()
                Return
            End If
        End If

        ' A full-width shaded row starting at IndiceRef acts as the heading of the group that
        ' follows. The same pattern opens every later group.
        InitialiseLigne(1, HLIGNE)
        AddCelluleFond(IndiceRef, 15, PositionTexteInCell.Gauche, "\G\I" & BlocELU("SNET") & "\g\i")
        ' Each check row starts at Debut rather than at 1, so its cells line up under the columns
        ' set up by PrepaTableauSyntheseELU.
        InitialiseLigne(Debut, HLIGNE)

        Dim Chaine As String
        ' The position text uses the "O" prefix with the stored reference index plus one and the
        ' governing combination index. The row then names where the worst net-section bending
        ' ratio occurs.
        Chaine = ChainePositionUltraSyntheseELU("O", MyBeam.Verifications(0).ELUOuvFlexion.Indices.iReference + 1, _
                                                MyBeam.Verifications(0).ELUOuvFlexion.Indices.iCombinaison)
        AddCellule(PosCol(0), 9, PositionTexteInCell.Gauche, BlocELU("CNETBENDING") & Chaine)
        ' Symbol cell for the ratio. The backslash sequences are formatting codes for the report
        ' writer, not literal text.
        AddCellule(PosCol(1), 12, PositionTexteInCell.Gauche, "\SG\s\-M,max\=")
        AddCellule(PosCol(2), 12, PositionTexteInCell.Centre, Format(MyBeam.Verifications(0).ELUOuvFlexion.ValCritere, FORMATGAMMA))
        ' The second value column is written only when lDeuxPages is set, so single-column tables
        ' never read Verifications(1).
        If lDeuxPages Then AddCellule(PosCol(3), 12, PositionTexteInCell.Centre, Format(MyBeam.Verifications(1).ELUOuvFlexion.ValCritere, FORMATGAMMA))

        InitialiseLigne(Debut, HLIGNE)
        Chaine = ChainePositionUltraSyntheseELU("O", MyBeam.Verifications(0).ELUOuvNormal.Indices.iReference + 1, _
                                                MyBeam.Verifications(0).ELUOuvNormal.Indices.iCombinaison)
        AddCellule(PosCol(0), 9, PositionTexteInCell.Gauche, BlocELU("CNETNORMAL") & Chaine)
        AddCellule(PosCol(1), 12, PositionTexteInCell.Gauche, "\SG\s\-N,max\=")
        AddCellule(PosCol(2), 12, PositionTexteInCell.Centre, Format(MyBeam.Verifications(0).ELUOuvNormal.ValCritere, FORMATGAMMA))
        If lDeuxPages Then AddCellule(PosCol(3), 12, PositionTexteInCell.Centre, Format(MyBeam.Verifications(1).ELUOuvNormal.ValCritere, FORMATGAMMA))

        InitialiseLigne(Debut, HLIGNE)
        Chaine = ChainePositionUltraSyntheseELU("O", MyBeam.Verifications(0).ELUOuvTranchant.Indices.iReference + 1, _
                                                MyBeam.Verifications(0).ELUOuvTranchant.Indices.iCombinaison)
        AddCellule(PosCol(0), 9, PositionTexteInCell.Gauche, BlocELU("CNETSHEAR") & Chaine)
        AddCellule(PosCol(1), 12, PositionTexteInCell.Gauche, "\SG\s\-V,max\=")
        AddCellule(PosCol(2), 12, PositionTexteInCell.Centre, Format(MyBeam.Verifications(0).ELUOuvTranchant.ValCritere, FORMATGAMMA))
        If lDeuxPages Then AddCellule(PosCol(3), 12, PositionTexteInCell.Centre, Format(MyBeam.Verifications(1).ELUOuvTranchant.ValCritere, FORMATGAMMA))

        InitialiseLigne(Debut, HLIGNE)
        Chaine = ChainePositionUltraSyntheseELU("O", MyBeam.Verifications(0).ELUOuvInteractionMN.Indices.iReference + 1, _
                                                MyBeam.Verifications(0).ELUOuvInteractionMN.Indices.iCombinaison)
        AddCellule(PosCol(0), 9, PositionTexteInCell.Gauche, BlocELU("CNETINTERMN") & Chaine)
        AddCellule(PosCol(1), 12, PositionTexteInCell.Gauche, "\SG\s\-MN,max\=")
        AddCellule(PosCol(2), 12, PositionTexteInCell.Centre, Format(MyBeam.Verifications(0).ELUOuvInteractionMN.ValCritere, FORMATGAMMA))
        If lDeuxPages Then AddCellule(PosCol(3), 12, PositionTexteInCell.Centre, Format(MyBeam.Verifications(1).ELUOuvInteractionMN.ValCritere, FORMATGAMMA))

        InitialiseLigne(Debut, HLIGNE)
        Chaine = ChainePositionUltraSyntheseELU("O", MyBeam.Verifications(0).ELUOuvInteractionMV.Indices.iReference + 1, _
                                                MyBeam.Verifications(0).ELUOuvInteractionMV.Indices.iCombinaison)
        AddCellule(PosCol(0), 9, PositionTexteInCell.Gauche, BlocELU("CNETINTERMV") & Chaine)
        AddCellule(PosCol(1), 12, PositionTexteInCell.Gauche, "\SG\s\-MV,max\=")
        AddCellule(PosCol(2), 12, PositionTexteInCell.Centre, Format(MyBeam.Verifications(0).ELUOuvInteractionMV.ValCritere, FORMATGAMMA))
        If lDeuxPages Then AddCellule(PosCol(3), 12, PositionTexteInCell.Centre, Format(MyBeam.Verifications(1).ELUOuvInteractionMV.ValCritere, FORMATGAMMA))

        InitialiseLigne(Debut, HLIGNE)
        Chaine = ChainePositionUltraSyntheseELU("O", MyBeam.Verifications(0).ELUOuvInteractionNV.Indices.iReference + 1, _
                                                MyBeam.Verifications(0).ELUOuvInteractionNV.Indices.iCombinaison)
        AddCellule(PosCol(0), 9, PositionTexteInCell.Gauche, BlocELU("CNETINTERNV") & Chaine)
        AddCellule(PosCol(1), 12, PositionTexteInCell.Gauche, "\SG\s\-NV,max\=")
        AddCellule(PosCol(2), 12, PositionTexteInCell.Centre, Format(MyBeam.Verifications(0).ELUOuvInteractionNV.ValCritere, FORMATGAMMA))
        If lDeuxPages Then AddCellule(PosCol(3), 12, PositionTexteInCell.Centre, Format(MyBeam.Verifications(1).ELUOuvInteractionNV.ValCritere, FORMATGAMMA))

        InitialiseLigne(Debut, HLIGNE)
        Chaine = ChainePositionUltraSyntheseELU("O", MyBeam.Verifications(0).ELUOuvInteractionMNV.Indices.iReference + 1, _
                                                MyBeam.Verifications(0).ELUOuvInteractionMNV.Indices.iCombinaison)
        AddCellule(PosCol(0), 9, PositionTexteInCell.Gauche, BlocELU("CNETINTERMNV") & Chaine)
        AddCellule(PosCol(1), 12, PositionTexteInCell.Gauche, "\SG\s\-MNV,max\=")
        AddCellule(PosCol(2), 12, PositionTexteInCell.Centre, Format(MyBeam.Verifications(0).ELUOuvInteractionMNV.ValCritere, FORMATGAMMA))
        If lDeuxPages Then AddCellule(PosCol(3), 12, PositionTexteInCell.Centre, Format(MyBeam.Verifications(1).ELUOuvInteractionMNV.ValCritere, FORMATGAMMA))

        'Cisaillement âme ouvert
        InitialiseLigne(1, HLIGNE)
        ' Web shear heading. Below it, either the required buckling checks or a single explanatory
        ' row is printed.
        AddCelluleFond(IndiceRef, 15, PositionTexteInCell.Gauche, "\G\I" & BlocELU("SWEB") & "\g\i")
        ' Shear buckling rows appear only when lVerifObligeeELUVoilementCisaillement is set on the
        ' first verification. Otherwise one row states that the check is not required, with the
        ' slenderness condition text.
        If MyBeam.Verifications(0).lVerifObligeeELUVoilementCisaillement Then
            ' Whether the governing element is a post chooses the "P" or "O" prefix. This index is
            ' passed without the plus one used for the net-section rows.
            If MyBeam.Verifications(0).lMontantELUVoilementCisaillement Then
                Chaine = ChainePositionUltraSyntheseELU("P", MyBeam.Verifications(0).IndiceELUVoilementCisaillement.iReference, _
                                                        MyBeam.Verifications(0).IndiceELUVoilementCisaillement.iCombinaison)
            Else
                Chaine = ChainePositionUltraSyntheseELU("O", MyBeam.Verifications(0).IndiceELUVoilementCisaillement.iReference, _
                                                        MyBeam.Verifications(0).IndiceELUVoilementCisaillement.iCombinaison)
            End If
            ' The new line is started only after the position text is built, so the label cell
            ' gets the right position.
            InitialiseLigne(Debut, HLIGNE)
            AddCellule(PosCol(0), 9, PositionTexteInCell.Gauche, BlocELU("SBREQUIRED") & Chaine)
            AddCellule(PosCol(1), 12, PositionTexteInCell.Gauche, "\SG\s\-Vbw,max\=")
            AddCellule(PosCol(2), 12, PositionTexteInCell.Centre, Format(MyBeam.Verifications(0).ELUVoilementCisaillement, FORMATGAMMA))
            If lDeuxPages Then AddCellule(PosCol(3), 12, PositionTexteInCell.Centre, Format(MyBeam.Verifications(1).ELUVoilementCisaillement, FORMATGAMMA))
            ' The interaction row between shear buckling and bending is printed only for a
            ' strictly positive ratio. Zero or negative values hide the row.
            If MyBeam.Verifications(0).ELUInteractionVoilementCisaillement > 0 Then
                If MyBeam.Verifications(0).lMontantELUVoilementCisaillement Then
                    Chaine = ChainePositionUltraSyntheseELU("O", MyBeam.Verifications(0).IndiceELUInteractionVoilementCisaillement.iReference, _
                                                            MyBeam.Verifications(0).IndiceELUInteractionVoilementCisaillement.iCombinaison)
                Else
                    Chaine = ChainePositionUltraSyntheseELU("P", MyBeam.Verifications(0).IndiceELUInteractionVoilementCisaillement.iReference, _
                                                            MyBeam.Verifications(0).IndiceELUInteractionVoilementCisaillement.iCombinaison)
                End If
                InitialiseLigne(Debut, HLIGNE)
                AddCellule(PosCol(0), 9, PositionTexteInCell.Gauche, BlocELU("SBINTERACTION") & Chaine)
                AddCellule(PosCol(1), 12, PositionTexteInCell.Gauche, "\SG\s\-VbM,max\=")
                AddCellule(PosCol(2), 12, PositionTexteInCell.Centre, Format(MyBeam.Verifications(0).ELUInteractionVoilementCisaillement, FORMATGAMMA))
                If lDeuxPages Then AddCellule(PosCol(3), 12, PositionTexteInCell.Centre, Format(MyBeam.Verifications(1).ELUInteractionVoilementCisaillement, FORMATGAMMA))
            End If
        Else
            ' The not-required message is a single cell spanning from IndiceRef, not a row laid
            ' out on the ratio columns.
            InitialiseLigne(1, HLIGNE)
            AddCellule(IndiceRef, 13, PositionTexteInCell.Gauche, BlocELU("SBNOTREQUIRED") & " \G\g(h\-w\= / t\-w\= < 72 \Se\s / \Sh\s)")
        End If
        'Postes cisaillés
        InitialiseLigne(1, HLIGNE)
        ' The post checks always give two rows, shear then stability, each with its own governing
        ' position.
        AddCelluleFond(IndiceRef, 15, PositionTexteInCell.Gauche, "\G\I" & BlocELU("SPOSTS") & "\g\i")
        ' Posts are always labelled with the "P" prefix, using the shear-governing element and
        ' combination.
        Chaine = ChainePositionUltraSyntheseELU("P", MyBeam.Verifications(0).IndiceELUShearMontant.iReference, _
                                                MyBeam.Verifications(0).IndiceELUShearMontant.iCombinaison)
        InitialiseLigne(Debut, HLIGNE)
        AddCellule(PosCol(0), 9, PositionTexteInCell.Gauche, BlocELU("CPOSTSHEAR") & Chaine)
        AddCellule(PosCol(1), 12, PositionTexteInCell.Gauche, "\SG\s\-Vh,max\=")
        AddCellule(PosCol(2), 12, PositionTexteInCell.Centre, Format(MyBeam.Verifications(0).ELUCisaillementMontant, FORMATGAMMA))
        If lDeuxPages Then AddCellule(PosCol(3), 12, PositionTexteInCell.Centre, Format(MyBeam.Verifications(1).ELUCisaillementMontant, FORMATGAMMA))
        ' Stability of the post uses its own governing index, which may point to a different post
        ' than the shear row.
        Chaine = ChainePositionUltraSyntheseELU("P", MyBeam.Verifications(0).IndiceELUStabMontant.iReference, _
                                                MyBeam.Verifications(0).IndiceELUStabMontant.iCombinaison)
        InitialiseLigne(Debut, HLIGNE)
        AddCellule(PosCol(0), 9, PositionTexteInCell.Gauche, BlocELU("CPOSTBUCKLING") & Chaine)
        AddCellule(PosCol(1), 12, PositionTexteInCell.Gauche, "\SG\s\-b,max\=")
        AddCellule(PosCol(2), 12, PositionTexteInCell.Centre, Format(MyBeam.Verifications(0).ELUStabiliteMontant, FORMATGAMMA))
        If lDeuxPages Then AddCellule(PosCol(3), 12, PositionTexteInCell.Centre, Format(MyBeam.Verifications(1).ELUStabiliteMontant, FORMATGAMMA))

        'Section brute
        InitialiseLigne(1, HLIGNE)
        ' Gross-section checks can be governed either at an opening or at a post, including the
        ' end posts. ChaineSectionBruteUltra picks the wording for each case.
        AddCelluleFond(IndiceRef, 15, PositionTexteInCell.Gauche, "\G\I" & BlocELU("SGROSS") & "\g\i")
        ' The opening count is passed so that an element index equal to it can be recognised as
        ' the right-hand end post.
        Chaine = ChaineSectionBruteUltra(MyBeam.Ouvertures.Count, MyBeam.Verifications(0).lMontantELUFlexionBrut, _
                                         MyBeam.Verifications(0).IndiceELUFlexionBrut.iReference, _
                                         MyBeam.Verifications(0).IndiceELUFlexionBrut.iCombinaison)
        InitialiseLigne(Debut, HLIGNE)
        AddCellule(PosCol(0), 9, PositionTexteInCell.Gauche, BlocELU("CGROSSBEND") & Chaine)
        AddCellule(PosCol(1), 12, PositionTexteInCell.Gauche, "\SG\s\-Mg,max\=")
        ' The section class is appended after the ratio. For example, a ratio of 0.75 in class 2
        ' prints "0.750 (Cl 2)".
        AddCellule(PosCol(2), 12, PositionTexteInCell.Centre, Format(MyBeam.Verifications(0).ELUFlexionBrut, FORMATGAMMA) & " (Cl " & Format(MyBeam.Verifications(0).ClasseELUFlexionBrut, "0") & ")")
        If lDeuxPages Then AddCellule(PosCol(3), 12, PositionTexteInCell.Centre, Format(MyBeam.Verifications(1).ELUFlexionBrut, FORMATGAMMA) & " (Cl " & Format(MyBeam.Verifications(1).ClasseELUFlexionBrut, "0") & ")")
        ' The shear row builds its own position string, replacing the one left from the bending
        ' row.
        Chaine = ChaineSectionBruteUltra(MyBeam.Ouvertures.Count, MyBeam.Verifications(0).lMontantELUCisaillementBrut, _
                                         MyBeam.Verifications(0).IndiceELUCisaillementBrut.iReference, _
                                         MyBeam.Verifications(0).IndiceELUCisaillementBrut.iCombinaison)
        InitialiseLigne(Debut, HLIGNE)
        AddCellule(PosCol(0), 9, PositionTexteInCell.Gauche, BlocELU("CGROSSSHEAR") & Chaine)
        AddCellule(PosCol(1), 12, PositionTexteInCell.Gauche, "\SG\s\-Vg,max\=")
        AddCellule(PosCol(2), 12, PositionTexteInCell.Centre, Format(MyBeam.Verifications(0).ELUCisaillementBrut, FORMATGAMMA))
        If lDeuxPages Then AddCellule(PosCol(3), 12, PositionTexteInCell.Centre, Format(MyBeam.Verifications(1).ELUCisaillementBrut, FORMATGAMMA))

        ' The gross moment–shear interaction row appears only when its ratio is strictly positive.
        If MyBeam.Verifications(0).ELUInteractionBrut > 0 Then
            Chaine = ChaineSectionBruteUltra(MyBeam.Ouvertures.Count, MyBeam.Verifications(0).lMontantELUInteractionBrut, _
                                             MyBeam.Verifications(0).IndiceELUInteractionBrut.iReference, _
                                             MyBeam.Verifications(0).IndiceELUInteractionBrut.iCombinaison)
            InitialiseLigne(Debut, HLIGNE)
            AddCellule(PosCol(0), 9, PositionTexteInCell.Gauche, BlocELU("CGROSSINTER") & Chaine)
            AddCellule(PosCol(1), 12, PositionTexteInCell.Gauche, "\SG\s\-MVg,max\=")
            AddCellule(PosCol(2), 12, PositionTexteInCell.Centre, Format(MyBeam.Verifications(0).ELUInteractionBrut, FORMATGAMMA))
            If lDeuxPages Then AddCellule(PosCol(3), 12, PositionTexteInCell.Centre, Format(MyBeam.Verifications(1).ELUInteractionBrut, FORMATGAMMA))
        End If

        'Aile supérieure en compression avec flambement latéral
        Dim lContinuer As Boolean = (Not MyBeam.MaintienLateral.lContinu)
        ' Selects which verification supplies the lateral buckling ratio: the first for steel
        ' beams, the second for composite beams.
        Dim iCas As Integer = 0
        ' Composite beams show lateral buckling only when the second value column exists, since
        ' their ratio is read from Verifications(1).
        If MyBeam.Type = Cls_Beam.Enu_TypeBeam.PoutreMixte Then
            lContinuer = lContinuer And lDeuxPages
            iCas = 1
        End If
        ' Nothing is printed for lateral buckling when the lateral restraint is continuous.
        If lContinuer Then
            ' Abs means that a negative stored ratio still triggers the row and is printed without
            ' its sign. Only exactly zero hides the group.
            If Abs(MyBeam.Verifications(iCas).ELUDeversement) > 0 Then
                InitialiseLigne(1, HLIGNE)
                AddCelluleFond(IndiceRef, 15, PositionTexteInCell.Gauche, "\G\I" & BlocELU("SGLOBAL") & "\g\i")
                InitialiseLigne(Debut, HLIGNE)
                ' The label cell reuses Chaine as it stands at this point; no new position string
                ' is built for lateral buckling.
                AddCellule(PosCol(0), 9, PositionTexteInCell.Gauche, BlocELU("CLATBUCKLING") & Chaine)
                AddCellule(PosCol(1), 12, PositionTexteInCell.Gauche, "\SG\s\-LT,max\=")
                ' For composite beams the first ratio column shows "/" and the value appears only
                ' in the second column.
                If MyBeam.Type = Cls_Beam.Enu_TypeBeam.PoutreMixte Then
                    AddCellule(PosCol(2), 12, PositionTexteInCell.Centre, "/")
                Else
                    AddCellule(PosCol(2), 12, PositionTexteInCell.Centre, Format(Abs(MyBeam.Verifications(0).ELUDeversement), FORMATGAMMA))
                End If
                If lDeuxPages Then AddCellule(PosCol(3), 12, PositionTexteInCell.Centre, Format(Abs(MyBeam.Verifications(1).ELUDeversement), FORMATGAMMA))
            End If
        End If

        ' Closes the summary table on the normal path; the composite early return closes it
        ' separately.
        FinTableau()
    End Sub

    ''' <summary>
    ''' Builds the position suffix for a gross-section row. For a post it uses "LP" when the element
    ''' index is 0 and "RP" when it equals the opening count, both with a one-based combination
    ''' number. Other posts and all openings go to ChainePositionUltraSyntheseELU with "P" or "O".
    ''' </summary>
    Private Function ChaineSectionBruteUltra(ByVal nbOuv As Integer, ByVal lMontant As Boolean, _
                                             ByVal IndiceElt As Integer, ByVal IndiceCombi As Integer) As String
        ' The leading space in this prefix ends up inside the result. With IndiceCombi = 2 the
        ' left-post text is " (LP -  U3)", with two spaces before U.
        Dim NumCombi As String = " U"
        If lMontant Then
            ' Element index 0 is taken as the left end post.
            If IndiceElt = 0 Then
                Return " (LP - " & NumCombi & Format(IndiceCombi + 1, "0") & ")"
            ElseIf IndiceElt = nbOuv Then
                Return " (RP - " & NumCombi & Format(IndiceCombi + 1, "0") & ")"
            Else
                ' Intermediate posts keep their raw index and raw combination index; any numbering
                ' is left to ChainePositionUltraSyntheseELU.
                Return ChainePositionUltraSyntheseELU("P", IndiceElt, IndiceCombi)
            End If
        Else
            ' When lMontant is False the element is treated as an opening, whatever its index.
            Return ChainePositionUltraSyntheseELU("O", IndiceElt, IndiceCombi)
        End If
    End Function

    ''' <summary>
    ''' Writes the service-limit title, then sends the deflection output to one routine chosen by
    ''' beam type. Composite, lightweight composite and lightweight steel each have their own
    ''' routine, and any other type goes to the plain steel one.
    ''' </summary>
    Private Sub EditionUltraSyntheseELS(ByVal MyBeam As Cls_Beam)
        Dim FlecheAct, Flechevariab As Double
        Dim tabFleches(,) As Double
        Dim tabFleches2(,) As Double
        Dim lVoile As Boolean
        Dim FlecheElt As Double

        lVoile = True
        AddTitre(1, BlocELS("TITLE").ToUpper)

        ' The composite routines also receive FlecheAct and Flechevariab. The steel routines do
        ' not.
        If MyBeam.Type = Cls_Beam.Enu_TypeBeam.PoutreMixte Then
            EditionFlechesMixte(lVoile, MyBeam, tabFleches, FlecheAct, Flechevariab)
        ElseIf MyBeam.Type = Cls_Beam.Enu_TypeBeam.LWOMixte Then
            EditionFlechesMixteLWO(lVoile, MyBeam, tabFleches, FlecheElt, FlecheAct, Flechevariab)
        ElseIf MyBeam.Type = Cls_Beam.Enu_TypeBeam.LWOAcier Then
            EditionFlechesAcierLWO(lVoile, MyBeam, tabFleches, FlecheElt)
        Else
            ' Only this fallback branch receives tabFleches2; the other three branches share
            ' tabFleches.
            EditionFlechesAcier(lVoile, MyBeam, tabFleches2, FlecheElt)
        End If
    End Sub

    ''' <summary>
    ''' Writes the per-opening chord check table for one load combination iComb over load cases
    ''' iCasDeb to iCasFin. The internal forces are combined first, then split into top and bottom
    ''' chord forces at each opening. Each opening gets two rows of ratios with governing angles and
    ''' classes. When lTemp is set, fire partial factors are used and the fire reduction details are
    ''' printed before the table.
    ''' </summary>
    Private Sub EditionELUCriteresOuvertures(ByVal MyBeam As Cls_Beam, ByVal CoefComb As List(Of Double)(), _
                                             ByVal iCasDeb As Integer, ByVal iCasFin As Integer, _
                                             ByVal tabSectionsOuv() As strucSectionsOuvertures, ByVal iComb As Integer, _
                                             ByVal lConstruction As Boolean, _
                                             ByVal lTemp As Boolean, ByVal MyTemp As Double, _
                                             ByVal kyTemp As Double, ByVal kyTempCl4 As Double)
        Dim LargAnneau, EpAnneau As Double
        Dim hwMetal As Integer
        Dim Classe1, Classe2, Classe3, Classe4 As Integer
        Dim gammaM0, gammaC As Double
        Dim FySup, FyInf As Double
        Dim dGSup, dGInf As Double
        Dim tabComb() As Double
        Dim Mtot(,), Vtot(,) As Double
        Dim lSimple As Boolean = False

        ' Partial factors are switched to their fire values for fire checks. Both gammaC and
        ' gammaM0 are passed on below, so the two must stay consistent.
        If lTemp Then
            gammaC = MyBeam.Gamma.GammaCFeu
            gammaM0 = MyBeam.Gamma.GammaMFeu
        Else
            gammaC = MyBeam.Gamma.GammaC
            gammaM0 = MyBeam.Gamma.GammaM0
        End If

        ' ChargementsDefinis receives this array, and CombineMNV then uses it with the requested
        ' case range.
        Dim tabCasDefini() As Boolean  'tableau de boolean indiquant les chargements définis
        MyBeam.ChargementsDefinis(tabCasDefini)

        'Limite d'écoulement de l'acier nu
        MyBeam.LimitesFy(FyInf, FySup)

        'Calcul des sollicitations totales pondérées
        Call CombineMNV(CoefComb(iComb), MyBeam.ELMoments, MyBeam.ELTranchants, MyBeam.ELNormaux, MyBeam.nSec, _
                        iCasDeb, iCasFin, tabCasDefini, tabComb, Vtot, Mtot)

        ' Per-opening chord moments and shears, taken from the arrays filled by
        ' RepartitionSollicitations. Column 0 is the top chord and column 1 the bottom chord.
        Dim Mmembsup, Mmembinf, VMembSup, VMembInf As Double
        Dim tabMontTotMembr, tabEffTranchMembr As Double(,)
        ' lSimple is always False here, so the distribution is called the same way for every
        ' opening table.
        Call RepartitionSollicitations(MyBeam, True, lSimple, tabComb, Mtot, tabMontTotMembr, tabEffTranchMembr)

        'Déclaration du Type critere Vierendeel
        Dim NpSupCrit, NpInfCrit As strucCritereVierendeel
        ' Each criterion structure carries a ratio and the angle where it governs; both are
        ' printed per cell.
        Dim VpSupCrit, VpInfCrit As strucCritereVierendeel
        Dim MpSupCrit, MpInfCrit As strucCritereVierendeel
        Dim MNpSupCrit, MNpInfCrit As strucCritereVierendeel
        Dim NVpSupCrit, NVpInfCrit As strucCritereVierendeel
        Dim MVpSupCrit, MVpInfCrit As strucCritereVierendeel
        Dim MNVpSupCrit, MNVpInfCrit As strucCritereVierendeel

        ' Axial and shear forces for each chord come from RepartitionEffortsTranchants using the
        ' combined shears and gammaC. Column 0 is the top chord and column 1 the bottom chord.
        Dim NetoilePaleSup, NetoilePaleInf, VetoilePaleSup, VetoilePaleInf As Double
        Dim tabTotEtoilePale(,), tabEffTranchEtoilePale(,) As Double
        'Appel pour déterminer les efforts tranchants pondérés dans les montants
        Call RepartitionEffortsTranchants(MyBeam, Vtot, False, gammaC, tabTotEtoilePale, tabEffTranchEtoilePale)

        ' Section heading, then a blank line, before any fire detail or table.
        Call AddLigneNDC("\T15\I\G" & BlocELU("COPENTITLE") & "\i\g")
        Call SauteLigne()

        Dim ValTemp As Double
        ' For fire checks the reduction factor details are printed twice, first with the last flag
        ' False and then True, before the table starts.
        If lTemp Then
            Call EditionDetailReductionFactorFyTemp(True, MyTemp, kyTemp, kyTempCl4, False, ValTemp)
            Call EditionDetailReductionFactorFyTemp(True, MyTemp, kyTemp, kyTempCl4, True, ValTemp)
            Call SauteLigne()
        End If

        'Début du tableau principal pour la 2ème note
        Call EnteteTableauELUOuvertures(HLIGNEENTETE, 10)

        'Vérification ouvertures par ouvertures.

        For i As Integer = 0 To MyBeam.Ouvertures.Count - 1

            ' Once more than 56 lines are counted, the current table is closed, a new page starts
            ' and the column header is redrawn. Continued tables therefore always begin with their
            ' header.
            If nbLignes > 56 Then
                Call FinTableau()
                Call SautePage()
                Call EnteteTableauELUOuvertures(HLIGNEENTETE, 10)
            End If
            ' Filled openings get a single explanatory row and no chord checks. The jump goes to
            ' the label just before Next, so the loop simply moves on.
            If MyBeam.Ouvertures(i).Remplissage = Cls_Ouverture.Enu_Remplissage.CELLULEFERMEE Then
                Call LigneTableauELUOuvertureRebouchee(i + 1, HLIGNE, 10)
                GoTo SectionSuivante  'On passe à l'itération suivante de la boucle
            End If
            'Calcul des NV du trou suivant
            hwMetal = MyBeam.SecOuv(i)
            ' Only stiffened openings pass the beam's ring width and thickness to the chord check.
            ' All other openings pass zero for both.
            If MyBeam.Ouvertures(i).Remplissage = Cls_Ouverture.Enu_Remplissage.CELLULERAIDIE Then
                LargAnneau = MyBeam.RingWidth
                EpAnneau = MyBeam.RingEp
            Else
                LargAnneau = 0
                EpAnneau = 0
            End If
            ' The chord heights for this opening come from its precomputed section data; the same
            ' element is also passed whole to the check.
            dGSup = tabSectionsOuv(i).hMembSup
            dGInf = tabSectionsOuv(i).hMembInf
            Mmembsup = tabMontTotMembr(i, 0)
            Mmembinf = tabMontTotMembr(i, 1)
            VMembSup = tabEffTranchMembr(i, 0)
            VMembInf = tabEffTranchMembr(i, 1)
            ' Row i of the post force arrays gives the forces acting on the chords at opening i.
            NetoilePaleSup = tabTotEtoilePale(i, 0)
            NetoilePaleInf = tabTotEtoilePale(i, 1)
            VetoilePaleSup = tabEffTranchEtoilePale(i, 0)
            VetoilePaleInf = tabEffTranchEtoilePale(i, 1)

            ' Checks the top chord. The same inputs are used in both calls; only the output
            ' criteria, the class variables and the fifth flag from the end (True here) differ.
            Call CheckVierendelOuverture(dGSup, dGInf, MyBeam.Ouvertures(i).Diametre, LargAnneau, EpAnneau, _
                                         MyBeam.SectionSup.Bf, MyBeam.SectionSup.Tf, _
                                         MyBeam.SectionSup.Tw, MyBeam.SectionSup.Rc, _
                                         MyBeam.SectionInf.Bf, MyBeam.SectionInf.Tf, _
                                         MyBeam.SectionInf.Tw, MyBeam.SectionInf.Rc, _
                                         Mmembsup, VMembSup, Mmembinf, VMembInf, _
                                         NetoilePaleSup, VetoilePaleSup, NetoilePaleInf, VetoilePaleInf, _
                                         tabSectionsOuv(i), tabSectionsOuv(i).dGSup, tabSectionsOuv(i).dGInf, _
                                         FyInf, FySup, gammaM0, _
                                         MpSupCrit, NpSupCrit, VpSupCrit, MNpSupCrit, MVpSupCrit, NVpSupCrit, MNVpSupCrit, _
                                         Classe1, Classe2, True, True, False, _
                                         lTemp, kyTemp, kyTempCl4)
            ' Checks the bottom chord, with the fifth flag from the end set to False, filling the
            ' Inf criteria and Classe3/Classe4.
            Call CheckVierendelOuverture(dGSup, dGInf, MyBeam.Ouvertures(i).Diametre, LargAnneau, EpAnneau, _
                                         MyBeam.SectionSup.Bf, MyBeam.SectionSup.Tf, _
                                         MyBeam.SectionSup.Tw, MyBeam.SectionSup.Rc, _
                                         MyBeam.SectionInf.Bf, MyBeam.SectionInf.Tf, _
                                         MyBeam.SectionInf.Tw, MyBeam.SectionInf.Rc, _
                                         Mmembsup, VMembSup, Mmembinf, VMembInf, _
                                         NetoilePaleSup, VetoilePaleSup, NetoilePaleInf, VetoilePaleInf, _
                                         tabSectionsOuv(i), tabSectionsOuv(i).dGSup, tabSectionsOuv(i).dGInf, _
                                         FyInf, FySup, gammaM0, _
                                         MpInfCrit, NpInfCrit, VpInfCrit, MNpInfCrit, MVpInfCrit, NVpInfCrit, MNVpInfCrit, _
                                         Classe3, Classe4, True, False, False, _
                                         lTemp, kyTemp, kyTempCl4)

            ' The top-chord row carries the opening number; the bottom-chord row that follows
            ' leaves that cell empty.
            Call LigneTableauELUOuverture(i + 1, True, HLIGNE, 10, Classe1, Classe2, _
                                          NpSupCrit.Critere, NpSupCrit.Angle, _
                                          VpSupCrit.Critere, VpSupCrit.Angle, _
                                          MpSupCrit.Critere, MpSupCrit.Angle, _
                                          MNpSupCrit.Critere, MNpSupCrit.Angle, _
                                          NVpSupCrit.Critere, NVpSupCrit.Angle, _
                                          MVpSupCrit.Critere, MVpSupCrit.Angle, _
                                          MNVpSupCrit.Critere, MNVpSupCrit.Angle)
            ' MN criteria are passed before NV to match the parameter order. The row routine
            ' reorders them to match the header.
            Call LigneTableauELUOuverture(i + 1, False, HLIGNE, 10, Classe3, Classe4, _
                                          NpInfCrit.Critere, NpInfCrit.Angle, _
                                          VpInfCrit.Critere, VpInfCrit.Angle, _
                                          MpInfCrit.Critere, MpInfCrit.Angle, _
                                          MNpInfCrit.Critere, MNpInfCrit.Angle, _
                                          NVpInfCrit.Critere, NVpInfCrit.Angle, _
                                          MVpInfCrit.Critere, MVpInfCrit.Angle, _
                                          MNVpInfCrit.Critere, MNVpInfCrit.Angle)
' Target of the jump for filled openings, so they skip straight to the next iteration.
SectionSuivante:
        Next

        ' Closes whichever table is open after the last opening, including one reopened after a
        ' page break.
        Call FinTableau()
    End Sub

    ''' <summary>
    ''' Writes one chord row: opening number (top chord only), chord label, class, then seven ratio
    ''' cells with their angles. The widths are three half columns plus seven full columns, which
    ''' makes 8.5 × LCol in total, the width given to InitialiseLigne.
    ''' </summary>
    Private Sub LigneTableauELUOuverture(ByVal Indice As Single, ByVal lTopChord As Boolean, _
                                         ByVal HLigne As Single, ByVal LCol As Single, _
                                         ByVal ClasseG As Integer, ByVal ClasseD As Integer, _
                                         ByVal GammaN As Double, ByVal AngleN As Double, _
                                         ByVal GammaV As Double, ByVal AngleV As Double, _
                                         ByVal GammaM As Double, ByVal AngleM As Double, _
                                         ByVal GammaMN As Double, ByVal AngleMN As Double, _
                                         ByVal GammaNV As Double, ByVal AngleNV As Double, _
                                         ByVal GammaMV As Double, ByVal AngleMV As Double, _
                                         ByVal GammaMNV As Double, ByVal AngleMNV As Double)
        Dim Chaine1, Chaine2, Chaine3 As String
        ' Only the top-chord row shows the opening number, so the two rows for an opening read as
        ' one group.
        If lTopChord Then
            Chaine1 = BlocELU("CTOP")
            Chaine3 = Format(Indice, "0")
        Else
            Chaine1 = BlocELU("CBOT")
            Chaine3 = ""
        End If
        ' Classes are merged when equal. For example, 2 and 2 give "2", while 2 and 4 give "2/4".
        If ClasseG = ClasseD Then
            Chaine2 = Format(ClasseG, "0")
        Else
            Chaine2 = Format(ClasseG, "0") & "/" & Format(ClasseD, "0")
        End If

        ' The last flag is the only difference between top and bottom rows; it is True only for
        ' the bottom chord.
        InitialiseLigne(10, HLigne, 8.5 * LCol, False, False, Not lTopChord)

        ' The first cell uses 5 for its second argument and the rest use 4, matching the values
        ' given to those columns in the header.
        AddCellule(LCol / 2, 5, PositionTexteInCell.Centre, Chaine3)
        AddCellule(LCol / 2, 4, PositionTexteInCell.Centre, Chaine1)
        AddCellule(LCol / 2, 4, PositionTexteInCell.Centre, Chaine2)
        ' Cells are written in header order N, V, M, NV, MN, MV, MNV, not in parameter order.
        ' Changing one order without the other would place ratios under the wrong symbols.
        AddCellule(LCol, 4, PositionTexteInCell.Centre, ChaineGamma(GammaN, AngleN))
        AddCellule(LCol, 4, PositionTexteInCell.Centre, ChaineGamma(GammaV, AngleV))
        AddCellule(LCol, 4, PositionTexteInCell.Centre, ChaineGamma(GammaM, AngleM))
        AddCellule(LCol, 4, PositionTexteInCell.Centre, ChaineGamma(GammaNV, AngleNV))
        AddCellule(LCol, 4, PositionTexteInCell.Centre, ChaineGamma(GammaMN, AngleMN))
        AddCellule(LCol, 4, PositionTexteInCell.Centre, ChaineGamma(GammaMV, AngleMV))
        AddCellule(LCol, 4, PositionTexteInCell.Centre, ChaineGamma(GammaMNV, AngleMNV))


    End Sub

    ''' <summary>
    ''' Formats one ratio with its angle rounded to whole degrees. For example, 0.8125 at 37.4
    ''' degrees gives "0.813 (37°)".
    ''' </summary>
    Private Function ChaineGamma(ByVal Gamma As Double, ByVal Angle As Double) As String
        Return Format(Gamma, FORMATGAMMA) & " (" & Format(Angle, "0") & "°)"
    End Function

    ''' <summary>
    ''' Opens the per-opening table and writes its header row. It is called once before the loop and
    ''' again after every page break, so the column layout must match LigneTableauELUOuverture.
    ''' </summary>
    Private Sub EnteteTableauELUOuvertures(ByVal HLigneEntete As Single, ByVal LCol As Single)
        Call AddLigneNDC("\TABLEAU 10")
        ' The first three header cells use 5 for their second argument; the seven symbol cells use
        ' 4.
        Dim Incliner As Integer = 5

        ' The header row spans the same 8.5 × LCol width as the data rows. For example, with LCol
        ' = 10 every row spans 85.
        Call InitialiseLigne(10, HLigneEntete, 8.5 * LCol, True, True, True)
        Call AddCellule(LCol / 2, Incliner, PositionTexteInCell.Centre, BlocELU("COPENING"))
        Call AddCellule(LCol / 2, Incliner, PositionTexteInCell.Centre, BlocELU("CCHORD"))
        Call AddCellule(LCol / 2, Incliner, PositionTexteInCell.Centre, BlocELU("CCLASS"))

        'Inscrip. de l'entête
        Call AddCellule(LCol, 4, PositionTexteInCell.Centre, "\SG\s\-N\=")
        Call AddCellule(LCol, 4, PositionTexteInCell.Centre, "\SG\s\-V\=")
        Call AddCellule(LCol, 4, PositionTexteInCell.Centre, "\SG\s\-M\=")
        Call AddCellule(LCol, 4, PositionTexteInCell.Centre, "\SG\s\-NV\=")
        Call AddCellule(LCol, 4, PositionTexteInCell.Centre, "\SG\s\-MN\=")
        Call AddCellule(LCol, 4, PositionTexteInCell.Centre, "\SG\s\-MV\=")
        Call AddCellule(LCol, 4, PositionTexteInCell.Centre, "\SG\s\-MNV\=")

    End Sub

    ''' <summary>
    ''' Row for a filled opening: its number in a half column, then one message cell of 8 × LCol.
    ''' Together they give the same 8.5 × LCol width as a full row.
    ''' </summary>
    Private Sub LigneTableauELUOuvertureRebouchee(ByVal Indice As Single, ByVal HLigne As Single, ByVal LCol As Single)
        ' Starts with 2 where chord rows start with 10, since this row has only two cells.
        Call InitialiseLigne(2, HLigne, 8.5 * LCol, False, False, True)
        Call AddCellule(LCol / 2, 5, PositionTexteInCell.Centre, Format(Indice, "0"))
        Call AddCellule(8 * LCol, 4, PositionTexteInCell.Gauche, BlocELU("FILLEDOPEN"))

    End Sub
#End Region

End Module
