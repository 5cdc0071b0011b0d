Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Math

Imports System.Reflection
Imports System.Resources


Partial Module Mod_NoteDeCalcul

    ''' <summary>
    ''' Line prefix used only for the message printed when no construction-stage combination is
    ''' selected.
    ''' </summary>
    Private Const STAB1 As String = "\T12"


    '<NdCAcier bloc='Ouvertures'>

    '</NdCAcier>

    '<NdCAcier bloc='InterfaceNDC'>
    '</NdCAcier>


    '<NdCAcier bloc='ResistanceELU'>

    ' </NdCAcier>


#Region "Limitation de l'élancement de l'Ame avec inclinaison des montants"


    ''' <summary>
    ''' Edition de la note de calcul sur la section 
    ''' </summary>
    Private Sub EditionSectionInclinee()

        ' The table is produced only at the detailed report level and only for a beam with at
        ' least one opening. Otherwise nothing is written, not even the page break or the title.
        If InfoACB.DetailNDC = Enum_NiveauDetailNDC.Detaillee And tabPoutres(iPoutreEnCours).Ouvertures.Count > 0 Then

            ' iDebut is fixed at 1, so the loop over openings below always starts at index 0.
            Dim i, j As Integer, iDebut As Integer = 1, iFin As Integer, iBucklingWeb As Integer

            ' For the two IPEAO beam types, one table is printed per opening. For any other type,
            ' only the first opening gets a table. Example: with 3 openings, an IPEAO beam gives 3
            ' tables and another type gives 1.
            If tabPoutres(iPoutreEnCours).Type = Cls_Beam.Enu_TypeBeam.LWOAcier Or tabPoutres(iPoutreEnCours).Type = Cls_Beam.Enu_TypeBeam.LWOMixte Then
                iFin = tabPoutres(iPoutreEnCours).Ouvertures.Count

            Else
                iFin = 1

            End If

            ' The page break and the section title are written once, before all the tables, not
            ' once per opening.
            SautePage()
            AddTitre(2, BlocInter("PHISECTION"))

            ' Opening indices are zero-based here, so iFin - 1 is the last one. Each pass must
            ' close its table with FinTableau before the next "\TABLEAU" line opens another.
            For iOuverture = iDebut - 1 To iFin - 1

                AddLigneNDC("\TABLEAU 15")

                ' There is one width per column: angle, h, A, Av, zG, Iy and Am/V. The data rows
                ' reuse this same array, so adding a column means changing it here, in both header
                ' rows and in EditionLigneSectionInclinee together.
                Dim tabLargeur As Single() = {5, 7, 7, 7, 7, 7, 7}

                Dim LargeurCumulee As Single = 0

                ' The widths add up to 5 + 6 × 7 = 47. That total is passed as the row width to
                ' every InitialiseLigne call in the table.
                For i = 0 To tabLargeur.GetUpperBound(0)
                    LargeurCumulee = LargeurCumulee + tabLargeur(i)
                Next

                Dim jLigne As Integer = 4

                ' The first header row is a single cell spanning the full width and shows the
                ' opening number as iOuverture + 1, so index 0 prints as 1.
                InitialiseLigne(1, 1.2, LargeurCumulee, True, True, False)

                AddCellule(LargeurCumulee, jLigne + 1, PositionTexteInCell.Centre, "\I\G" & BlocInter("PHICELL") & (iOuverture + 1) & "\i\g")

                ' The second header row has seven cells holding the symbols. The row after it
                ' holds their units.
                InitialiseLigne(7, 1.2, LargeurCumulee, True, True, False)

                AddCellule(tabLargeur(0), jLigne + 1, PositionTexteInCell.Centre, "\Sf\s")
                AddCellule(tabLargeur(1), jLigne, PositionTexteInCell.Centre, "h")
                AddCellule(tabLargeur(2), jLigne, PositionTexteInCell.Centre, "A")
                AddCellule(tabLargeur(3), jLigne, PositionTexteInCell.Centre, "A\-v\=")
                AddCellule(tabLargeur(4), jLigne, PositionTexteInCell.Centre, "z\-G\=")
                AddCellule(tabLargeur(5), jLigne, PositionTexteInCell.Centre, "I\-y\=")
                AddCellule(tabLargeur(6), jLigne, PositionTexteInCell.Centre, "A\-m\=/V")


                jLigne = 4

                InitialiseLigne(7, 1.2, LargeurCumulee, True, False, True)

                AddCellule(tabLargeur(0), jLigne + 1, PositionTexteInCell.Centre, "(°)")
                ' The unit labels use the same tabUnitLongueur indices as the kUnitLongueur
                ' divisors in EditionLigneSectionInclinee: index 2 for lengths, index 1 squared
                ' for areas, index 1 to the fourth for inertia, and index 0 to the power -1 for
                ' the last column. Both places must change together.
                AddCellule(tabLargeur(1), jLigne, PositionTexteInCell.Centre, "(" & tabUnitLongueur(2) & ")")
                AddCellule(tabLargeur(2), jLigne, PositionTexteInCell.Centre, "(" & tabUnitLongueur(1) & "\+2\=)")
                AddCellule(tabLargeur(3), jLigne, PositionTexteInCell.Centre, "(" & tabUnitLongueur(1) & "\+2\=)")
                AddCellule(tabLargeur(4), jLigne, PositionTexteInCell.Centre, "(" & tabUnitLongueur(2) & ")")
                AddCellule(tabLargeur(5), jLigne, PositionTexteInCell.Centre, "(" & tabUnitLongueur(1) & "\+4\=)")
                AddCellule(tabLargeur(6), jLigne, PositionTexteInCell.Centre, "(" & tabUnitLongueur(0) & "\+-1\=)")

                ' Both the diameter and the depth passed on are taken at the opening's xPos. The
                ' depth is the beam height at that position minus HauteurMembInf at the same
                ' position.
                Dim Dia As Double = tabPoutres(iPoutreEnCours).Ouvertures(iOuverture).Diametre
                Dim hmemb As Double = tabPoutres(iPoutreEnCours).HauteurPoutre(tabPoutres(iPoutreEnCours).Ouvertures(iOuverture).xPos) - tabPoutres(iPoutreEnCours).HauteurMembInf(tabPoutres(iPoutreEnCours).Ouvertures(iOuverture).xPos)

                ' The first data row is the angle 0, drawn with its lower border flag set.
                EditionLigneSectionInclinee(tabLargeur, LargeurCumulee, tabPoutres(iPoutreEnCours).SectionSup, 0, hmemb, Dia, 1.05, False, True)

                ' Angles 1 to 45 are listed in bands. For j = 1 to 4 the inner loop gives rows
                ' 10(j-1)+1 to 10(j-1)+9, then the row 10j closes the band with its lower border
                ' flag. For j = 5 the rows are 41 to 44, then 45 closes the band. With the row at
                ' 0, the table has 46 rows, one per whole degree from 0 to 45.
                For j = 1 To 5
                    If j = 5 Then
                        iBucklingWeb = 4
                    Else
                        iBucklingWeb = 9
                    End If
                    ' Phi is declared Single but is passed to a Double parameter. Because it only
                    ' ever holds whole numbers, the "0" format prints it exactly.
                    Dim Phi As Single
                    For jPhi = 1 To iBucklingWeb
                        Phi = (j - 1) * 10 + jPhi
                        EditionLigneSectionInclinee(tabLargeur, LargeurCumulee, tabPoutres(iPoutreEnCours).SectionSup, Phi, hmemb, Dia, 1.05, False, False)
                    Next
                    Phi = (j - 1) * 10 + iBucklingWeb + 1
                    EditionLigneSectionInclinee(tabLargeur, LargeurCumulee, tabPoutres(iPoutreEnCours).SectionSup, Phi, hmemb, Dia, 1.05, False, True)
                Next
                FinTableau()
                ' Openings are separated by a page break, but none is added after the last table,
                ' so whatever follows continues on the same page.
                If iOuverture <> iFin - 1 Then
                    SautePage()
                End If
            Next

        End If

    End Sub

    ''' <summary>
    ''' Builds one table row for a given angle Phi. The locals below are passed to
    ''' Section.CaracteristiquesTeIncline and then only printed, so the row shows whatever values
    ''' that call leaves in them. Border flags and row height come from the caller, which lets
    ''' EditionSectionInclinee close each band of ten angles.
    ''' </summary>
    Private Sub EditionLigneSectionInclinee(ByVal LargeurCell As Single(), ByVal LargeurCum As Single, ByVal Section As Cls_Section, ByVal Phi As Double, ByVal hMembrure As Double, ByVal Diametre As Double, ByVal HLigne As Single, ByVal lBordSup As Boolean, ByVal lBordInf As Boolean)

        Dim jLigne As Integer = 4
        Dim Aeff As Double
        Dim Ivy As Double
        Dim hmembx0 As Double
        Dim beta As Double
        Dim zsc As Double
        Dim Aw0 As Double
        Dim b0 As Double
        Section.CaracteristiquesTeIncline(hMembrure, Diametre, Phi, beta, Ivy, Aeff, Aw0, zsc, b0)

        InitialiseLigne(7, HLigne, LargeurCum, False, lBordSup, lBordInf)

        ' The angle is printed in whole degrees. Every other value is divided by the display-unit
        ' factor that matches its header.
        AddCellule(LargeurCell(0), jLigne + 1, PositionTexteInCell.Centre, Format(Phi, "0"))
        ' Each value is scaled before formatting. For example, if kUnitLongueur(2) were 10, a beta
        ' of 250 would print as 25.0.
        AddCellule(LargeurCell(1), jLigne, PositionTexteInCell.Centre, Format(beta / kUnitLongueur(2), "0.0"))
        AddCellule(LargeurCell(2), jLigne, PositionTexteInCell.Centre, Format(Aeff / (kUnitLongueur(1) ^ 2), "0.00"))
        AddCellule(LargeurCell(3), jLigne, PositionTexteInCell.Centre, Format(Aw0 / (kUnitLongueur(1) ^ 2), "0.00"))
        AddCellule(LargeurCell(4), jLigne, PositionTexteInCell.Centre, Format(zsc / kUnitLongueur(2), "0.0"))
        AddCellule(LargeurCell(5), jLigne, PositionTexteInCell.Centre, Format(Ivy / (kUnitLongueur(1) ^ 4), "0.00"))
        ' Dividing by kUnitLongueur(0) ^ -1 is the same as multiplying by kUnitLongueur(0), which
        ' matches the inverse-length unit shown in the header.
        AddCellule(LargeurCell(6), jLigne, PositionTexteInCell.Centre, Format(b0 / (kUnitLongueur(0) ^ -1), "0.0"))


    End Sub

#End Region


#Region "Synthèse des vérifications ELU"
#Region "Poutrelle alveolaires"

    ''' <summary>
    ''' Prints the ratio summary for the beam with isolated openings. iVerif selects the
    ''' VerificationsLWO entry: 0 for the main ULS checks and 1 for the construction-stage checks
    ''' called from AAB_EditionResultatsELU_LWO. iTypeCombi is True only for entry 1 and is passed
    ''' to every position string so combinations are named accordingly.
    ''' </summary>
    Private Sub AAD_EditionSyntheseELU_LWO(ByVal MyBeam As Cls_Beam, ByVal iVerif As Integer, lTemp As Boolean)

        Dim lOuv As Boolean = True
        Dim iTypeCombi As Boolean = (iVerif = 1)

        AddTitre(2, BlocELU("SUMMARY"))

        ' The composite connection summary is printed only for the main checks (iVerif = 0). lOuv
        ' starts True, so the early exit below can only occur if that call sets it to False.
        If MyBeam.Type = Cls_Beam.Enu_TypeBeam.LWOMixte And iVerif = 0 Then
            EditionSyntheseConnexionMixte(MyBeam, lOuv)
        End If

        If OptionsLogiciel.lMinDegConnexion And Not lOuv Then
            Exit Sub
        End If

        SauteLigne()

        ' A legend line explaining the OK/NOT OK abbreviations used in the ratio lines that
        ' follow.
        AddLigneNDC("\T14" & BlocELU("ABBROK") & " = " & BlocELU("OK") & "    " & BlocELU("ABBRNOTOK") & " = " & BlocELU("NOTOK"))

        AddTitre(3, BlocELU("SNETLWO"))

        Dim DetailTxt As String
        Dim Ratio As String
        Dim PA As String
        Dim IndiceRatiovar As String

        ' Each check follows the same three steps: MiseEnFormeSyntheseELU fills Ratio, DetailTxt
        ' and PA from RatioMax; ChainePositionSyntheseELU builds the location text; then the line
        ' is written. These variables are reused by every check, so each formatting call must come
        ' before its own AddLigneNDC. iReference + 1 makes the first opening read 1.
        MiseEnFormeSyntheseELU(MyBeam.VerificationsLWO(iVerif).ELU_OuvGlobalM.RatioMax, "\T85", Ratio, DetailTxt, PA)
        IndiceRatiovar = ChainePositionSyntheseELU(BlocELU("OPENING"), MyBeam.VerificationsLWO(iVerif).ELU_OuvGlobalM.Indice.iReference + 1, MyBeam.VerificationsLWO(iVerif).ELU_OuvGlobalM.Indice.iCombinaison, iTypeCombi)
        AddLigneNDC("\T14" & BlocELU("CNETBENDINGLWO") & IndiceRatiovar & "\T60" & Ratio & "\SG\s\-Mo,max\=\T68=\T70" & Format(MyBeam.VerificationsLWO(iVerif).ELU_OuvGlobalM.RatioMax, FORMATGAMMA) & PA & DetailTxt)

        MiseEnFormeSyntheseELU(MyBeam.VerificationsLWO(iVerif).ELU_OuvGlobalV.RatioMax, "\T85", Ratio, DetailTxt, PA)
        IndiceRatiovar = ChainePositionSyntheseELU(BlocELU("OPENING"), MyBeam.VerificationsLWO(iVerif).ELU_OuvGlobalV.Indice.iReference + 1, MyBeam.VerificationsLWO(iVerif).ELU_OuvGlobalV.Indice.iCombinaison, iTypeCombi)
        AddLigneNDC("\T14" & BlocELU("CNETSHEARLWO") & IndiceRatiovar & "\T60" & Ratio & "\SG\s\-Vo,max\=\T68=\T70" & Format(MyBeam.VerificationsLWO(iVerif).ELU_OuvGlobalV.RatioMax, FORMATGAMMA) & PA & DetailTxt)

        MiseEnFormeSyntheseELU(MyBeam.VerificationsLWO(iVerif).ELU_OuvGlobalMV.RatioMax, "\T85", Ratio, DetailTxt, PA)
        IndiceRatiovar = ChainePositionSyntheseELU(BlocELU("OPENING"), MyBeam.VerificationsLWO(iVerif).ELU_OuvGlobalMV.Indice.iReference + 1, MyBeam.VerificationsLWO(iVerif).ELU_OuvGlobalMV.Indice.iCombinaison, iTypeCombi)
        AddLigneNDC("\T14" & BlocELU("CNETINTERMVLWO") & IndiceRatiovar & "\T60" & Ratio & "\SG\s\-MVo,max\=\T68=\T70" & Format(MyBeam.VerificationsLWO(iVerif).ELU_OuvGlobalMV.RatioMax, FORMATGAMMA) & PA & DetailTxt)

        ' The out-of-plane and in-plane buckling checks share the CNETBUCKLWO label. Only the
        ' subscripts b,op and b,ip tell them apart on the printed line.
        MiseEnFormeSyntheseELU(MyBeam.VerificationsLWO(iVerif).ELU_OuvGlobalNBucklingOP.RatioMax, "\T85", Ratio, DetailTxt, PA)
        IndiceRatiovar = ChainePositionSyntheseELU(BlocELU("OPENING"), MyBeam.VerificationsLWO(iVerif).ELU_OuvGlobalNBucklingOP.Indice.iReference + 1, MyBeam.VerificationsLWO(iVerif).ELU_OuvGlobalNBucklingOP.Indice.iCombinaison, iTypeCombi)
        AddLigneNDC("\T14" & BlocELU("CNETNBUCKLWO") & IndiceRatiovar & "\T60" & Ratio & "\SG\s\-b,op,max\=\T68=\T70" & Format(MyBeam.VerificationsLWO(iVerif).ELU_OuvGlobalNBucklingOP.RatioMax, FORMATGAMMA) & PA & DetailTxt)

        MiseEnFormeSyntheseELU(MyBeam.VerificationsLWO(iVerif).ELU_OuvGlobalNBucklingIP.RatioMax, "\T85", Ratio, DetailTxt, PA)
        IndiceRatiovar = ChainePositionSyntheseELU(BlocELU("OPENING"), MyBeam.VerificationsLWO(iVerif).ELU_OuvGlobalNBucklingIP.Indice.iReference + 1, MyBeam.VerificationsLWO(iVerif).ELU_OuvGlobalNBucklingIP.Indice.iCombinaison, iTypeCombi)
        AddLigneNDC("\T14" & BlocELU("CNETNBUCKLWO") & IndiceRatiovar & "\T60" & Ratio & "\SG\s\-b,ip,max\=\T68=\T70" & Format(MyBeam.VerificationsLWO(iVerif).ELU_OuvGlobalNBucklingIP.RatioMax, FORMATGAMMA) & PA & DetailTxt)

        ' Blank lines split the net-section checks from the Vierendeel check and from the web-post
        ' buckling check.
        SauteLigne()

        MiseEnFormeSyntheseELU(MyBeam.VerificationsLWO(iVerif).ELU_OuvVierendeel.RatioMax, "\T85", Ratio, DetailTxt, PA)
        IndiceRatiovar = ChainePositionSyntheseELU(BlocELU("OPENING"), MyBeam.VerificationsLWO(iVerif).ELU_OuvVierendeel.Indice.iReference + 1, MyBeam.VerificationsLWO(iVerif).ELU_OuvVierendeel.Indice.iCombinaison, iTypeCombi)
        AddLigneNDC("\T14" & BlocELU("CNETVIERLWO") & IndiceRatiovar & "\T60" & Ratio & "\SG\s\-Vier,max\=\T68=\T70" & Format(MyBeam.VerificationsLWO(iVerif).ELU_OuvVierendeel.RatioMax, FORMATGAMMA) & PA & DetailTxt)

        SauteLigne()

        MiseEnFormeSyntheseELU(MyBeam.VerificationsLWO(iVerif).ELU_OuvFlambWeb.RatioMax, "\T85", Ratio, DetailTxt, PA)
        IndiceRatiovar = ChainePositionSyntheseELU(BlocELU("OPENING"), MyBeam.VerificationsLWO(iVerif).ELU_OuvFlambWeb.Indice.iReference + 1, MyBeam.VerificationsLWO(iVerif).ELU_OuvFlambWeb.Indice.iCombinaison, iTypeCombi)
        AddLigneNDC("\T14" & BlocELU("CNETPOSTBWLWO") & IndiceRatiovar & "\T60" & Ratio & "\SG\s\-bw,max\=\T68=\T70" & Format(MyBeam.VerificationsLWO(iVerif).ELU_OuvFlambWeb.RatioMax, FORMATGAMMA) & PA & DetailTxt)

        Dim lOuvProche As Boolean

        ' The local web-post checks (moment, shear, buckling) are listed only when the beam
        ' reports that it has openings close to each other.
        lOuvProche = MyBeam.HasOuverturesProches

        If lOuvProche Then

            AddTitre(3, BlocELU("SWLWO"))


            MiseEnFormeSyntheseELU(MyBeam.VerificationsLWO(iVerif).ELU_MontantMLocal.RatioMax, "\T85", Ratio, DetailTxt, PA)
            IndiceRatiovar = ChainePositionSyntheseELU(BlocELU("CWPOST"), MyBeam.VerificationsLWO(iVerif).ELU_MontantMLocal.Indice.iReference + 1, MyBeam.VerificationsLWO(iVerif).ELU_MontantMLocal.Indice.iCombinaison, iTypeCombi)
            AddLigneNDC("\T14" & BlocELU("CWPOSTM") & IndiceRatiovar & "\T60" & Ratio & "\SG\s\-Mwp,max\=\T68=\T70" & Format(MyBeam.VerificationsLWO(iVerif).ELU_MontantMLocal.RatioMax, FORMATGAMMA) & PA & DetailTxt)

            MiseEnFormeSyntheseELU(MyBeam.VerificationsLWO(iVerif).ELU_MontantVLocal.RatioMax, "\T85", Ratio, DetailTxt, PA)
            IndiceRatiovar = ChainePositionSyntheseELU(BlocELU("CWPOST"), MyBeam.VerificationsLWO(iVerif).ELU_MontantVLocal.Indice.iReference + 1, MyBeam.VerificationsLWO(iVerif).ELU_MontantVLocal.Indice.iCombinaison, iTypeCombi)
            AddLigneNDC("\T14" & BlocELU("CWPOSTV") & IndiceRatiovar & "\T60" & Ratio & "\SG\s\-Vwp,max\=\T68=\T70" & Format(MyBeam.VerificationsLWO(iVerif).ELU_MontantVLocal.RatioMax, FORMATGAMMA) & PA & DetailTxt)


            MiseEnFormeSyntheseELU(MyBeam.VerificationsLWO(iVerif).ELU_MontantBLocal.RatioMax, "\T85", Ratio, DetailTxt, PA)
            IndiceRatiovar = ChainePositionSyntheseELU(BlocELU("CWPOST"), MyBeam.VerificationsLWO(iVerif).ELU_MontantBLocal.Indice.iReference + 1, MyBeam.VerificationsLWO(iVerif).ELU_MontantBLocal.Indice.iCombinaison, iTypeCombi)
            AddLigneNDC("\T14" & BlocELU("CWPOSTB") & IndiceRatiovar & "\T60" & Ratio & "\SG\s\-bwp,max\=\T68=\T70" & Format(MyBeam.VerificationsLWO(iVerif).ELU_MontantBLocal.RatioMax, FORMATGAMMA) & PA & DetailTxt)


        End If


        ' For gross-section checks, the location comes from MyBeam.xSec indexed by iReference, a
        ' section position rather than an opening number, so no + 1 is applied here.
        AddTitre(3, BlocELU("SGROSSLWO"))


        MiseEnFormeSyntheseELU(MyBeam.VerificationsLWO(iVerif).ELU_BrutM.RatioMax, "\T85", Ratio, DetailTxt, PA)
        IndiceRatiovar = ChainePositionSyntheseBrutLWO(MyBeam.xSec(MyBeam.VerificationsLWO(iVerif).ELU_BrutM.Indice.iReference), MyBeam.VerificationsLWO(iVerif).ELU_BrutM.Indice.iCombinaison, iTypeCombi)
        AddLigneNDC("\T14" & BlocELU("CGROSSLWOBEND") & IndiceRatiovar & "\T60" & Ratio & "\SG\s\-Mg,max\=\T68=\T70" & Format(MyBeam.VerificationsLWO(iVerif).ELU_BrutM.RatioMax, FORMATGAMMA) & PA & DetailTxt)

        MiseEnFormeSyntheseELU(MyBeam.VerificationsLWO(iVerif).ELU_BrutV.RatioMax, "\T85", Ratio, DetailTxt, PA)
        IndiceRatiovar = ChainePositionSyntheseBrutLWO(MyBeam.xSec(MyBeam.VerificationsLWO(iVerif).ELU_BrutV.Indice.iReference), MyBeam.VerificationsLWO(iVerif).ELU_BrutV.Indice.iCombinaison, iTypeCombi)
        AddLigneNDC("\T14" & BlocELU("CGROSSLWOSHEAR") & IndiceRatiovar & "\T60" & Ratio & "\SG\s\-Vg,max\=\T68=\T70" & Format(MyBeam.VerificationsLWO(iVerif).ELU_BrutV.RatioMax, FORMATGAMMA) & PA & DetailTxt)

        MiseEnFormeSyntheseELU(MyBeam.VerificationsLWO(iVerif).ELU_BrutMV.RatioMax, "\T85", Ratio, DetailTxt, PA)
        IndiceRatiovar = ChainePositionSyntheseBrutLWO(MyBeam.xSec(MyBeam.VerificationsLWO(iVerif).ELU_BrutMV.Indice.iReference), MyBeam.VerificationsLWO(iVerif).ELU_BrutMV.Indice.iCombinaison, iTypeCombi)
        AddLigneNDC("\T14" & BlocELU("CGROSSLWOMV") & IndiceRatiovar & "\T60" & Ratio & "\SG\s\-MVg,max\=\T68=\T70" & Format(MyBeam.VerificationsLWO(iVerif).ELU_BrutMV.RatioMax, FORMATGAMMA) & PA & DetailTxt)


        MiseEnFormeSyntheseELU(MyBeam.VerificationsLWO(iVerif).ELU_BrutVb.RatioMax, "\T85", Ratio, DetailTxt, PA)
        IndiceRatiovar = ChainePositionSyntheseBrutLWO(MyBeam.xSec(MyBeam.VerificationsLWO(iVerif).ELU_BrutVb.Indice.iReference), MyBeam.VerificationsLWO(iVerif).ELU_BrutVb.Indice.iCombinaison, iTypeCombi)
        AddLigneNDC("\T14" & BlocELU("CGROSSLWOVBUCK") & IndiceRatiovar & "\T60" & Ratio & "\SG\s\-Vbg,max\=\T68=\T70" & Format(MyBeam.VerificationsLWO(iVerif).ELU_BrutVb.RatioMax, FORMATGAMMA) & PA & DetailTxt)


        MiseEnFormeSyntheseELU(MyBeam.VerificationsLWO(iVerif).ELU_BrutMVb.RatioMax, "\T85", Ratio, DetailTxt, PA)
        IndiceRatiovar = ChainePositionSyntheseBrutLWO(MyBeam.xSec(MyBeam.VerificationsLWO(iVerif).ELU_BrutMVb.Indice.iReference), MyBeam.VerificationsLWO(iVerif).ELU_BrutMVb.Indice.iCombinaison, iTypeCombi)
        AddLigneNDC("\T14" & BlocELU("CGROSSLWOMVBUCK") & IndiceRatiovar & "\T60" & Ratio & "\SG\s\-MVbg,max\=\T68=\T70" & Format(MyBeam.VerificationsLWO(iVerif).ELU_BrutMVb.RatioMax, FORMATGAMMA) & PA & DetailTxt)


        ' The lateral-torsional buckling block appears only when lateral restraint is not
        ' continuous. For the main checks, composite beams are also excluded. For iVerif = 1 a
        ' composite beam with discontinuous restraint still gets it.
        Dim lVeriftoNodal = Not MyBeam.MaintienLateral.lContinu
        If iVerif = 0 Then lVeriftoNodal = lVeriftoNodal And Not MyBeam.Type = Cls_Beam.Enu_TypeBeam.LWOMixte

        If lVeriftoNodal Then
            AddTitre(3, BlocELU("SBEAMLWO"))

            MiseEnFormeSyntheseELU(MyBeam.VerificationsLWO(iVerif).ELU_Deversement.RatioMax, "\T85", Ratio, DetailTxt, PA)
            IndiceRatiovar = ChainePositionSyntheseBrutLWO(MyBeam.MaintienLateral.xSections(MyBeam.VerificationsLWO(iVerif).ELU_Deversement.Indice.iReference), MyBeam.VerificationsLWO(iVerif).ELU_Deversement.Indice.iCombinaison, iTypeCombi)
            AddLigneNDC("\T14" & BlocELU("CBEAMLWOLTB") & IndiceRatiovar & "\T60" & Ratio & "\SG\s\-LT,max\=\T68=\T70" & Format(MyBeam.VerificationsLWO(iVerif).ELU_Deversement.RatioMax, FORMATGAMMA) & PA & DetailTxt)

        End If


    End Sub


#End Region

#Region "Edition des résultats ELU"


    ''' <summary>
    ''' Chooses the report path by cutting type: an isolated web opening goes to the LWO edition,
    ''' and every other cutting type goes to the cellular edition.
    ''' </summary>
    Private Sub AAB_EditionResultatsELU(ByVal MyBeam As Cls_Beam)

        If MyBeam.Decoupe = Cls_Beam.Enu_TypeDecoupe.IsolatedWebOpening Then
            AAB_EditionResultatsELU_LWO(MyBeam)

        Else
            AAB_EditionResultatsELU_Cellular(MyBeam)

        End If

    End Sub

    ''' <summary>
    ''' -AAB_EditionResultatsELU_LWO
    ''' Edition de la note de calcul ELU pour la poutrelle à ouvertures isolées
    ''' </summary>
    ''' <param name="MyBeam">La Poutre courante</param>
    Private Sub AAB_EditionResultatsELU_LWO(ByVal MyBeam As Cls_Beam)

        ' When lMNVInternes is False, the LWO results section prints nothing at all.
        If MyBeam.lMNVInternes Then

            'Edition ELU
            EditResELU_Titre(MyBeam)

            Dim lExit As Boolean

            ' The title is written before the combination check, so a report with no selected ULS
            ' combination still shows the title followed by the message.
            EditResELU_TraiteAbsCombi(MyBeam, lExit)

            If lExit Then Exit Sub

            AddLigneNDC("\T10\G" & "\UEN COURS DE DEVELOPPEMENT POUR LWO" & "\u\g")


            EditResELU_Avertissement()


            '  the execution will be done with the values of ombelu Rules but the note: it give only the combunations which are ,selected in combelu)
            AAD_EditionSyntheseELU_LWO(MyBeam, 0, False)

            ' The complete check listing is printed at every detail level except Synthese. lCharge
            ' is filled once by ChargementsDefinis and shared by every combination's edition. Only
            ' combinations flagged in lCombELURules are printed.
            If InfoACB.DetailNDC <> Enum_NiveauDetailNDC.Synthese Then
                SautePage()
                AddTitre(2, BlocELU("COMPLETECHECK"))
                Dim lCharge() As Boolean

                MyBeam.ChargementsDefinis(lCharge)
                For i = 0 To MyBeam.NombreCombinaisonsELU - 1
                    If MyBeam.lCombELURules(i) Then

                        AAC_EditionCompleteELU_LWO(MyBeam, 0, i, lCharge)

                    End If
                Next

            End If

            ' The detailed edition is added only at the Detaillee level, after the complete
            ' listing.
            If InfoACB.DetailNDC = Enum_NiveauDetailNDC.Detaillee Then
                AAC_EditionDetailleeELU_LWO(MyBeam, 0)
            End If

            If MyBeam.Type = Cls_Beam.Enu_TypeBeam.LWOMixte Then
                EditionArmaturesTransversales(MyBeam)
            End If

            ' The construction-stage part applies only to composite beams whose slab is not
            ' propped (lEtaiement False). It starts on a new page with its own upper-case title.
            If MyBeam.Type = Cls_Beam.Enu_TypeBeam.LWOMixte AndAlso Not MyBeam.Dalle.lEtaiement Then

                SautePage()

                AddTitre(1, BlocELUC("TITLE").ToUpper)

                ' Only the first two construction-stage combination flags are tested. If neither
                ' is set, a message replaces the summary and the detailed edition.
                If MyBeam.lCombELCURules(0) Or MyBeam.lCombELCURules(1) Then
                    AAD_EditionSyntheseELU_LWO(MyBeam, 1, False)
                    If InfoACB.DetailNDC = Enum_NiveauDetailNDC.Detaillee Then
                        AAC_EditionDetailleeELU_LWO(MyBeam, 1)
                    End If
                Else

                    SauteLigne()
                    AddLigneNDC(STAB1 & BlocELUC("NOCOMB"))

                End If

            End If

        End If

    End Sub


    ''' <summary>
    ''' Starts the ULS results on a new page. The title is upper-cased, and the composite title is
    ''' chosen for a composite beam.
    ''' </summary>
    Private Sub EditResELU_Titre(ByVal MyBeam As Cls_Beam)


        SautePage()
        If MyBeam.EstPoutreMixte Then
            AddTitre(1, BlocELU("TITLECOMPOSITE").ToUpper)
        Else
            AddTitre(1, BlocELU("TITLE").ToUpper)

        End If

    End Sub

    ''' <summary>
    ''' Counts the ULS combinations flagged in lCombELURules. Only when the count is zero does it
    ''' write the no-combination message and set lExit, which the caller uses to stop the section.
    ''' Example: with 4 combinations and none flagged, the message is written and lExit is True;
    ''' with one flagged, nothing is written.
    ''' </summary>
    Private Sub EditResELU_TraiteAbsCombi(ByVal MyBeam As Cls_Beam, ByRef lExit As Boolean)


        'si aucune combi n'est sélectionnée
        Dim CmptExist As Integer = 0
        ' lExit is ByRef, so it is reset first; a True value left over in the caller cannot cause
        ' an exit by mistake.
        lExit = False

        For i = 0 To MyBeam.NombreCombinaisonsELU - 1
            If MyBeam.lCombELURules(i) = True Then
                CmptExist += 1
            End If
        Next
        If CmptExist = 0 Then
            AddLigneNDC("\TW1" & BlocELU("NOULSCOMB"))
            lExit = True
        End If



    End Sub

    ''' <summary>
    ''' The general ULS warning is always written. The two expert notes are added only in expert
    ''' mode and not during a batch run. The imposed-temperature line appears only when
    ''' lImposeReduction is set as well.
    ''' </summary>
    Private Sub EditResELU_Avertissement()

        SauteLigne()
        AddLigneNDC("\T10\G" & "\U" & BlocELU("WARNING") & "\u\g")

        'Remarque en cas de mode expert
        If InfoACB.lExpert And Not lBatchACB Then

            AddLigneNDC("\T10\G" & Bloc("WEXPERT") & "\g")
            AddLigneNDC("\T10\G" & Bloc("WEXPERT2") & "\g")

            If OptionsLogiciel.lImposeReduction Then
                AddLigneNDC("\T10\GWarning: ELU checks carried out at temperature \Sq\s = " & GetStringInUnit(OptionsLogiciel.ImposedTemp, Enu_TypeVariable.SansDimension, 3, 0, False) & " °C\g")
            End If

        End If


    End Sub
  
#End Region

#End Region


End Module
