Partial Module Mod_NoteDeCalcul

#Region "Déclaration des constantes"

    ''' <summary>
    ''' The same height is passed to every InitialiseLigne call below, so section header rows and
    ''' check rows are all drawn at one height.
    ''' </summary>

#End Region


    ''' <summary>
    ''' Builds the table in a fixed order: title, layout preparation, table start, optional
    ''' composite header, then the net-section, web-post, gross-section and lateral-torsional
    ''' buckling blocks, and finally FinTableau. Each block is a full-width header row followed by
    ''' check rows. A check row has a label with position, a symbol, the ratio from
    ''' VerificationsLWO(0) and, when Columns4 is set, the ratio from VerificationsLWO(1).
    ''' </summary>
    Private Sub EditionUltraSyntheseLWOELU(ByVal MyBeam As Cls_Beam)
        ' These layout values are handed to PrepaTableauSyntheseELU before any row is written, and
        ' this sub never assigns them afterwards. iLigneTableau is the cell count of a check row,
        ' iColumns holds the widths of its up to four cells, and iCelluleColumns4 is the width of
        ' a single header cell spanning the row.
        Dim iLigneTableau, iCelluleColumns4 As Integer
        Dim iColumns(3) As Integer
        ' Only DebutTableauMixteUltraELU is given this flag. If it is False after that call for a
        ' composite beam, the table is closed just after the composite header and none of the
        ' check rows are written.
        Dim Columns3 As Boolean = True
        ' Decides whether a fourth cell, filled from VerificationsLWO(1), is added to each check
        ' row. Otherwise only the first-stage ratio from VerificationsLWO(0) is shown.
        Dim Columns4 As Boolean = False
        ' Selects which verification set supplies the reference and combination printed in the
        ' labels. Because it stays 0, positions always come from the first set, even when the
        ' fourth column shows ratios from the second.
        Dim Indice As Integer = 0  'ELU
        Dim ChaineOuverture As String

        AddTitre(1, BlocELU("TITLE").ToUpper)
        PrepaTableauSyntheseELU(MyBeam, iLigneTableau, iColumns, iCelluleColumns4, Columns4)
        ' Opens the table, so every path out of this sub must reach FinTableau: both the early
        ' exit for composite beams and the end of the sub call it.
        AddLigneNDC("\TABLEAU 12")

        'Les cellules
        If MyBeam.Type = Cls_Beam.Enu_TypeBeam.LWOMixte Then
            ' Runs only for composite beams, so steel or timber beams go straight to the
            ' net-section block with Columns3 still True.
            DebutTableauMixteUltraELU(MyBeam, iLigneTableau, iColumns, iCelluleColumns4, Columns4, Columns3)
            If Not Columns3 Then
                ' Closing the table before Exit Sub keeps the table start written above matched.
                FinTableau()
                Exit Sub
            End If
        End If


        ' A header row has one cell of width iCelluleColumns4. Its title is wrapped between the
        ' same codes in upper and then lower case, like every other section header here.
        InitialiseLigne(1, HLIGNE)
        AddCelluleFond(iCelluleColumns4, 15, Mod_Declarations.PositionTexteInCell.Gauche, "\G\I" & BlocELU("SNETLWO") & "\g\i")

        InitialiseLigne(iLigneTableau, HLIGNE)
        ' iReference is zero-based, so 1 is added for the printed number: a worst case found at
        ' reference 2 is shown as 3. The "O" prefix is used for the net-section rows, and "WP" is
        ' used for the web-post rows.
        ChaineOuverture = ChainePositionUltraSyntheseELU("O", MyBeam.VerificationsLWO(Indice).ELU_OuvGlobalM.Indice.iReference + 1, MyBeam.VerificationsLWO(Indice).ELU_OuvGlobalM.Indice.iCombinaison)
        AddCellule(iColumns(0), 9, Mod_Declarations.PositionTexteInCell.Gauche, BlocELU("CNETBENDINGLWO") & ChaineOuverture) 'Moment net
        AddCellule(iColumns(1), 12, Mod_Declarations.PositionTexteInCell.Gauche, "\SG\s\-Mo,max\=")
        ' The ratio always comes from entry 0 and not through Indice, so this cell stays the
        ' first-stage value whatever Indice selects for the label.
        AddCellule(iColumns(2), 12, Mod_Declarations.PositionTexteInCell.Centre, Format(MyBeam.VerificationsLWO(0).ELU_OuvGlobalM.RatioMax, FORMATGAMMA))
        If Columns4 Then
            AddCellule(iColumns(3), 12, Mod_Declarations.PositionTexteInCell.Centre, Format(MyBeam.VerificationsLWO(1).ELU_OuvGlobalM.RatioMax, FORMATGAMMA))
        End If


        InitialiseLigne(iLigneTableau, HLIGNE)
        ChaineOuverture = ChainePositionUltraSyntheseELU("O", MyBeam.VerificationsLWO(Indice).ELU_OuvGlobalV.Indice.iReference + 1, MyBeam.VerificationsLWO(Indice).ELU_OuvGlobalV.Indice.iCombinaison)
        AddCellule(iColumns(0), 9, Mod_Declarations.PositionTexteInCell.Gauche, BlocELU("CNETSHEARLWO") & ChaineOuverture) ' Effort tranch net
        AddCellule(iColumns(1), 12, Mod_Declarations.PositionTexteInCell.Gauche, "\SG\s\-Vo,max\=")
        AddCellule(iColumns(2), 12, Mod_Declarations.PositionTexteInCell.Centre, Format(MyBeam.VerificationsLWO(0).ELU_OuvGlobalV.RatioMax, FORMATGAMMA))
        If Columns4 Then
            AddCellule(iColumns(3), 12, Mod_Declarations.PositionTexteInCell.Centre, Format(MyBeam.VerificationsLWO(1).ELU_OuvGlobalV.RatioMax, FORMATGAMMA))
        End If


        InitialiseLigne(iLigneTableau, HLIGNE)
        ChaineOuverture = ChainePositionUltraSyntheseELU("O", MyBeam.VerificationsLWO(Indice).ELU_OuvGlobalMV.Indice.iReference + 1, MyBeam.VerificationsLWO(Indice).ELU_OuvGlobalMV.Indice.iCombinaison)
        AddCellule(iColumns(0), 9, Mod_Declarations.PositionTexteInCell.Gauche, BlocELU("CNETINTERMVLWO") & ChaineOuverture) 'interaction M-V net
        AddCellule(iColumns(1), 12, Mod_Declarations.PositionTexteInCell.Gauche, "\SG\s\-MVo,max\=")
        AddCellule(iColumns(2), 12, Mod_Declarations.PositionTexteInCell.Centre, Format(MyBeam.VerificationsLWO(0).ELU_OuvGlobalMV.RatioMax, FORMATGAMMA))
        If Columns4 Then
            AddCellule(iColumns(3), 12, Mod_Declarations.PositionTexteInCell.Centre, Format(MyBeam.VerificationsLWO(1).ELU_OuvGlobalMV.RatioMax, FORMATGAMMA))
        End If


        InitialiseLigne(iLigneTableau, HLIGNE)
        ChaineOuverture = ChainePositionUltraSyntheseELU("O", MyBeam.VerificationsLWO(Indice).ELU_OuvGlobalNBucklingOP.Indice.iReference + 1, MyBeam.VerificationsLWO(Indice).ELU_OuvGlobalNBucklingOP.Indice.iCombinaison)
        ' The out-of-plane and in-plane buckling rows share the label key "CNETNBUCKLWO", so only
        ' the symbol cell ("b,op" or "b,ip") tells them apart in the report.
        AddCellule(iColumns(0), 9, Mod_Declarations.PositionTexteInCell.Gauche, BlocELU("CNETNBUCKLWO") & ChaineOuverture) 'Out plane buckling net
        AddCellule(iColumns(1), 12, Mod_Declarations.PositionTexteInCell.Gauche, "\SG\s\-b,op,max\=")
        AddCellule(iColumns(2), 12, Mod_Declarations.PositionTexteInCell.Centre, Format(MyBeam.VerificationsLWO(0).ELU_OuvGlobalNBucklingOP.RatioMax, FORMATGAMMA))
        If Columns4 Then
            AddCellule(iColumns(3), 12, Mod_Declarations.PositionTexteInCell.Centre, Format(MyBeam.VerificationsLWO(1).ELU_OuvGlobalNBucklingOP.RatioMax, FORMATGAMMA))
        End If

        InitialiseLigne(iLigneTableau, HLIGNE)
        ChaineOuverture = ChainePositionUltraSyntheseELU("O", MyBeam.VerificationsLWO(Indice).ELU_OuvGlobalNBucklingIP.Indice.iReference + 1, MyBeam.VerificationsLWO(Indice).ELU_OuvGlobalNBucklingIP.Indice.iCombinaison)
        ' This row has the same layout as the out-of-plane row above but reads
        ' ELU_OuvGlobalNBucklingIP for both the position and the ratios.
        AddCellule(iColumns(0), 9, Mod_Declarations.PositionTexteInCell.Gauche, BlocELU("CNETNBUCKLWO") & ChaineOuverture) 'In plane buckling net
        AddCellule(iColumns(1), 12, Mod_Declarations.PositionTexteInCell.Gauche, "\SG\s\-b,ip,max\=")
        AddCellule(iColumns(2), 12, Mod_Declarations.PositionTexteInCell.Centre, Format(MyBeam.VerificationsLWO(0).ELU_OuvGlobalNBucklingIP.RatioMax, FORMATGAMMA))
        If Columns4 Then
            AddCellule(iColumns(3), 12, Mod_Declarations.PositionTexteInCell.Centre, Format(MyBeam.VerificationsLWO(1).ELU_OuvGlobalNBucklingIP.RatioMax, FORMATGAMMA))
        End If

        InitialiseLigne(iLigneTableau, HLIGNE)
        ChaineOuverture = ChainePositionUltraSyntheseELU("O", MyBeam.VerificationsLWO(Indice).ELU_OuvVierendeel.Indice.iReference + 1, MyBeam.VerificationsLWO(Indice).ELU_OuvVierendeel.Indice.iCombinaison)
        AddCellule(iColumns(0), 9, Mod_Declarations.PositionTexteInCell.Gauche, BlocELU("CNETVIERLWO") & ChaineOuverture) 'Global vierendeel
        AddCellule(iColumns(1), 12, Mod_Declarations.PositionTexteInCell.Gauche, "\SG\s\-Vier,max\=")
        AddCellule(iColumns(2), 12, Mod_Declarations.PositionTexteInCell.Centre, Format(MyBeam.VerificationsLWO(0).ELU_OuvVierendeel.RatioMax, FORMATGAMMA))
        If Columns4 Then
            AddCellule(iColumns(3), 12, Mod_Declarations.PositionTexteInCell.Centre, Format(MyBeam.VerificationsLWO(1).ELU_OuvVierendeel.RatioMax, FORMATGAMMA))
        End If

        InitialiseLigne(iLigneTableau, HLIGNE)
        ' Takes its position and ratios from ELU_OuvFlambWeb and its label from "CNETPOSTBWLWO",
        ' and closes the net-section block.
        ChaineOuverture = ChainePositionUltraSyntheseELU("O", MyBeam.VerificationsLWO(Indice).ELU_OuvFlambWeb.Indice.iReference + 1, MyBeam.VerificationsLWO(Indice).ELU_OuvFlambWeb.Indice.iCombinaison)
        AddCellule(iColumns(0), 9, Mod_Declarations.PositionTexteInCell.Gauche, BlocELU("CNETPOSTBWLWO") & ChaineOuverture)
        AddCellule(iColumns(1), 12, Mod_Declarations.PositionTexteInCell.Gauche, "\SG\s\-bw,max\=")
        AddCellule(iColumns(2), 12, Mod_Declarations.PositionTexteInCell.Centre, Format(MyBeam.VerificationsLWO(0).ELU_OuvFlambWeb.RatioMax, FORMATGAMMA))
        If Columns4 Then
            AddCellule(iColumns(3), 12, Mod_Declarations.PositionTexteInCell.Centre, Format(MyBeam.VerificationsLWO(1).ELU_OuvFlambWeb.RatioMax, FORMATGAMMA))
        End If

        ' When HasOuverturesProches is false, the whole web-post block is left out, both its
        ' header and its three rows, and the gross-section header follows the net-section rows
        ' directly.
        Dim hasOuvProche As Boolean = MyBeam.HasOuverturesProches
        If hasOuvProche Then
            InitialiseLigne(1, HLIGNE)
            AddCelluleFond(iCelluleColumns4, 15, Mod_Declarations.PositionTexteInCell.Gauche, "\G\I" & BlocELU("SWLWO") & "\g\i") 'Résumé des ouvertures proches

            InitialiseLigne(iLigneTableau, HLIGNE)
            ' Web-post rows use the "WP" prefix but the same one-based reference numbering as the
            ' net-section rows.
            ChaineOuverture = ChainePositionUltraSyntheseELU("WP", MyBeam.VerificationsLWO(Indice).ELU_MontantMLocal.Indice.iReference + 1, MyBeam.VerificationsLWO(Indice).ELU_MontantMLocal.Indice.iCombinaison)
            AddCellule(iColumns(0), 9, Mod_Declarations.PositionTexteInCell.Gauche, BlocELU("CWPOSTM") & ChaineOuverture)
            AddCellule(iColumns(1), 12, Mod_Declarations.PositionTexteInCell.Gauche, "\SG\s\-Mwp,max\=")
            AddCellule(iColumns(2), 12, Mod_Declarations.PositionTexteInCell.Centre, Format(MyBeam.VerificationsLWO(0).ELU_MontantMLocal.RatioMax, FORMATGAMMA))
            If Columns4 Then
                AddCellule(iColumns(3), 12, Mod_Declarations.PositionTexteInCell.Centre, Format(MyBeam.VerificationsLWO(1).ELU_MontantMLocal.RatioMax, FORMATGAMMA))
            End If

            InitialiseLigne(iLigneTableau, HLIGNE)
            ChaineOuverture = ChainePositionUltraSyntheseELU("WP", MyBeam.VerificationsLWO(Indice).ELU_MontantVLocal.Indice.iReference + 1, MyBeam.VerificationsLWO(Indice).ELU_MontantVLocal.Indice.iCombinaison)
            AddCellule(iColumns(0), 9, Mod_Declarations.PositionTexteInCell.Gauche, BlocELU("CWPOSTV") & ChaineOuverture)
            AddCellule(iColumns(1), 12, Mod_Declarations.PositionTexteInCell.Gauche, "\SG\s\-Vwp,max\=")
            AddCellule(iColumns(2), 12, Mod_Declarations.PositionTexteInCell.Centre, Format(MyBeam.VerificationsLWO(0).ELU_MontantVLocal.RatioMax, FORMATGAMMA))
            If Columns4 Then
                AddCellule(iColumns(3), 12, Mod_Declarations.PositionTexteInCell.Centre, Format(MyBeam.VerificationsLWO(1).ELU_MontantVLocal.RatioMax, FORMATGAMMA))
            End If

            InitialiseLigne(iLigneTableau, HLIGNE)
            ChaineOuverture = ChainePositionUltraSyntheseELU("WP", MyBeam.VerificationsLWO(Indice).ELU_MontantBLocal.Indice.iReference + 1, MyBeam.VerificationsLWO(Indice).ELU_MontantBLocal.Indice.iCombinaison)
            AddCellule(iColumns(0), 9, Mod_Declarations.PositionTexteInCell.Gauche, BlocELU("CWPOSTB") & ChaineOuverture)
            AddCellule(iColumns(1), 12, Mod_Declarations.PositionTexteInCell.Gauche, "\SG\s\-bwp,max\=")
            AddCellule(iColumns(2), 12, Mod_Declarations.PositionTexteInCell.Centre, Format(MyBeam.VerificationsLWO(0).ELU_MontantBLocal.RatioMax, FORMATGAMMA))
            If Columns4 Then
                AddCellule(iColumns(3), 12, Mod_Declarations.PositionTexteInCell.Centre, Format(MyBeam.VerificationsLWO(1).ELU_MontantBLocal.RatioMax, FORMATGAMMA))
            End If

        End If

        ' The gross-section block is always written, whatever the beam type or opening layout.
        InitialiseLigne(1, HLIGNE)
        AddCelluleFond(iCelluleColumns4, 15, Mod_Declarations.PositionTexteInCell.Gauche, "\G\I" & BlocELU("SGROSSLWO") & "\g\i")

        InitialiseLigne(iLigneTableau, HLIGNE)
        ' Unlike the net-section rows, the reference indexes the xSec array directly, with no +1.
        ' The section object, the combination and Columns4 go to ChainePositionSyntheseBrutLWO to
        ' build the position text.
        ChaineOuverture = ChainePositionSyntheseBrutLWO(MyBeam.xSec(MyBeam.VerificationsLWO(Indice).ELU_BrutM.Indice.iReference), MyBeam.VerificationsLWO(Indice).ELU_BrutM.Indice.iCombinaison, Columns4)
        AddCellule(iColumns(0), 9, Mod_Declarations.PositionTexteInCell.Gauche, BlocELU("CGROSSLWOBEND") & ChaineOuverture) 'global
        AddCellule(iColumns(1), 12, Mod_Declarations.PositionTexteInCell.Gauche, "\SG\s\-Mg,max\=")
        AddCellule(iColumns(2), 12, Mod_Declarations.PositionTexteInCell.Centre, Format(MyBeam.VerificationsLWO(0).ELU_BrutM.RatioMax, FORMATGAMMA))
        If Columns4 Then
            AddCellule(iColumns(3), 12, Mod_Declarations.PositionTexteInCell.Centre, Format(MyBeam.VerificationsLWO(1).ELU_BrutM.RatioMax, FORMATGAMMA))
        End If


        InitialiseLigne(iLigneTableau, HLIGNE)
        ChaineOuverture = ChainePositionSyntheseBrutLWO(MyBeam.xSec(MyBeam.VerificationsLWO(Indice).ELU_BrutV.Indice.iReference), MyBeam.VerificationsLWO(Indice).ELU_BrutV.Indice.iCombinaison, Columns4)
        AddCellule(iColumns(0), 9, Mod_Declarations.PositionTexteInCell.Gauche, BlocELU("CGROSSLWOSHEAR") & ChaineOuverture) 'global
        AddCellule(iColumns(1), 12, Mod_Declarations.PositionTexteInCell.Gauche, "\SG\s\-Vg,max\=")
        AddCellule(iColumns(2), 12, Mod_Declarations.PositionTexteInCell.Centre, Format(MyBeam.VerificationsLWO(0).ELU_BrutV.RatioMax, FORMATGAMMA))
        If Columns4 Then
            AddCellule(iColumns(3), 12, Mod_Declarations.PositionTexteInCell.Centre, Format(MyBeam.VerificationsLWO(1).ELU_BrutV.RatioMax, FORMATGAMMA))
        End If

        InitialiseLigne(iLigneTableau, HLIGNE)
        ChaineOuverture = ChainePositionSyntheseBrutLWO(MyBeam.xSec(MyBeam.VerificationsLWO(Indice).ELU_BrutMV.Indice.iReference), MyBeam.VerificationsLWO(Indice).ELU_BrutMV.Indice.iCombinaison, Columns4)
        AddCellule(iColumns(0), 9, Mod_Declarations.PositionTexteInCell.Gauche, BlocELU("CGROSSLWOMV") & ChaineOuverture) 'global
        AddCellule(iColumns(1), 12, Mod_Declarations.PositionTexteInCell.Gauche, "\SG\s\-MVg,max\=")
        AddCellule(iColumns(2), 12, Mod_Declarations.PositionTexteInCell.Centre, Format(MyBeam.VerificationsLWO(0).ELU_BrutMV.RatioMax, FORMATGAMMA))
        If Columns4 Then
            AddCellule(iColumns(3), 12, Mod_Declarations.PositionTexteInCell.Centre, Format(MyBeam.VerificationsLWO(1).ELU_BrutMV.RatioMax, FORMATGAMMA))
        End If

        InitialiseLigne(iLigneTableau, HLIGNE)
        ' The two buckling-related gross-section rows (Vb and MVb) follow the same pattern as the
        ' bending, shear and interaction rows above.
        ChaineOuverture = ChainePositionSyntheseBrutLWO(MyBeam.xSec(MyBeam.VerificationsLWO(Indice).ELU_BrutVb.Indice.iReference), MyBeam.VerificationsLWO(Indice).ELU_BrutVb.Indice.iCombinaison, Columns4)
        AddCellule(iColumns(0), 9, Mod_Declarations.PositionTexteInCell.Gauche, BlocELU("CGROSSLWOVBUCK") & ChaineOuverture) 'global
        AddCellule(iColumns(1), 12, Mod_Declarations.PositionTexteInCell.Gauche, "\SG\s\-Vbg,max\=")
        AddCellule(iColumns(2), 12, Mod_Declarations.PositionTexteInCell.Centre, Format(MyBeam.VerificationsLWO(0).ELU_BrutVb.RatioMax, FORMATGAMMA))
        If Columns4 Then
            AddCellule(iColumns(3), 12, Mod_Declarations.PositionTexteInCell.Centre, Format(MyBeam.VerificationsLWO(1).ELU_BrutVb.RatioMax, FORMATGAMMA))
        End If

        InitialiseLigne(iLigneTableau, HLIGNE)
        ChaineOuverture = ChainePositionSyntheseBrutLWO(MyBeam.xSec(MyBeam.VerificationsLWO(Indice).ELU_BrutMVb.Indice.iReference), MyBeam.VerificationsLWO(Indice).ELU_BrutMVb.Indice.iCombinaison, Columns4)
        AddCellule(iColumns(0), 9, Mod_Declarations.PositionTexteInCell.Gauche, BlocELU("CGROSSLWOMVBUCK") & ChaineOuverture) 'global
        AddCellule(iColumns(1), 12, Mod_Declarations.PositionTexteInCell.Gauche, "\SG\s\-MVbg,max\=")
        AddCellule(iColumns(2), 12, Mod_Declarations.PositionTexteInCell.Centre, Format(MyBeam.VerificationsLWO(0).ELU_BrutMVb.RatioMax, FORMATGAMMA))
        If Columns4 Then
            AddCellule(iColumns(3), 12, Mod_Declarations.PositionTexteInCell.Centre, Format(MyBeam.VerificationsLWO(1).ELU_BrutMVb.RatioMax, FORMATGAMMA))
        End If

        ' The lateral-torsional buckling block is added only when lateral restraint is not
        ' continuous. With continuous restraint, the table ends after the gross-section rows.
        Dim AjoutDeversement As Boolean = Not MyBeam.MaintienLateral.lContinu
        If AjoutDeversement Then
            Select Case MyBeam.Type
                ' For steel or timber beams, the buckling row gets only three cells, with the
                ' ratio from entry 0 and no fourth cell even if Columns4 is set.
                Case Cls_Beam.Enu_TypeBeam.LWOAcier
                    'Déversement
                    InitialiseLigne(1, HLIGNE)
                    AddCelluleFond(iCelluleColumns4, 15, Mod_Declarations.PositionTexteInCell.Gauche, "\G\I" & BlocELU("SBEAMLWO") & "\g\i")

                    InitialiseLigne(iLigneTableau, HLIGNE)
                    ' The position text is cleared, so the buckling label carries no reference or
                    ' combination suffix.
                    ChaineOuverture = ""
                    AddCellule(iColumns(0), 9, Mod_Declarations.PositionTexteInCell.Gauche, BlocELU("CBEAMLWOLTB") & ChaineOuverture)
                    AddCellule(iColumns(1), 12, Mod_Declarations.PositionTexteInCell.Gauche, "\SG\s\-LT,max\=")
                    AddCellule(iColumns(2), 12, Mod_Declarations.PositionTexteInCell.Centre, Format(MyBeam.VerificationsLWO(0).ELU_Deversement.RatioMax, FORMATGAMMA))

                ' Beam types other than steel/timber and composite fall through the Select with no
                ' buckling block.
                Case Cls_Beam.Enu_TypeBeam.LWOMixte
                    ' For composite beams, the buckling block appears only when the second-stage
                    ' column exists. The third cell is written empty, so the ratio from
                    ' VerificationsLWO(1) shows only under the fourth column.
                    If Columns4 Then
                        'Déversement
                        InitialiseLigne(1, HLIGNE)
                        AddCelluleFond(iCelluleColumns4, 15, Mod_Declarations.PositionTexteInCell.Gauche, "\G\I" & BlocELU("SBEAMLWO") & "\g\i") 'Déversement

                        InitialiseLigne(iLigneTableau, HLIGNE)
                        ChaineOuverture = ""
                        AddCellule(iColumns(0), 9, Mod_Declarations.PositionTexteInCell.Gauche, BlocELU("CBEAMLWOLTB") & ChaineOuverture)
                        AddCellule(iColumns(1), 12, Mod_Declarations.PositionTexteInCell.Gauche, "\SG\s\-LT,max\=")
                        AddCellule(iColumns(2), 12, Mod_Declarations.PositionTexteInCell.Centre, "")
                        If Columns4 Then
                            AddCellule(iColumns(3), 12, Mod_Declarations.PositionTexteInCell.Centre, Format(MyBeam.VerificationsLWO(1).ELU_Deversement.RatioMax, FORMATGAMMA))
                        End If
                    End If
            End Select
        End If

        ' Closes the table opened by "\TABLEAU 12" on the normal path. Every header and check row
        ' written above falls between these two calls.
        FinTableau()
    End Sub


End Module
