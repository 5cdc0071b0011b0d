Partial Module Mod_NoteDeCalcul

    ''' <summary>
    ''' Row heights passed to InitialiseLigne: HLIGNE for value rows, HLIGNEENTETE for the taller
    ''' header rows.
    ''' </summary>

    ''' <summary>
    ''' Writes one wide table with a gross-section row and then one row per web opening, each
    ''' opening row also giving the upper and lower tee values, followed by legend lines; lMainTitle
    ''' adds a page break and the chapter title first.
    ''' </summary>
    Private Sub EditionCaracteristiquesSectionLWO(ByVal MyBeam As Cls_Beam, ByVal lMainTitle As Boolean)

        Dim Aire As Double
        Dim Aire_Net As Double
        Dim Aire_m_top As Double
        Dim Iyy_top As Double
        Dim Aire_m_bot As Double
        Dim Dtop As Double
        Dim Iyy_m_top As Double
        Dim Iyy_m_bot As Double
        Dim ztop As Double
        Dim zbot As Double
        Dim Iyy As Double
        Dim Iyy_Net As Double
        Dim H_o As Double
        Dim Raidi As Boolean
        Dim Raidi_Double As Boolean
        ' Only this beam type gets the extra subtitle below.
        Dim lIsCharNOC As Boolean = MyBeam.Type = Cls_Beam.Enu_TypeBeam.LWOMixte
        Dim LineWidth As Integer
        Dim IndO As Integer
        Dim MyStruc_Rd As struc_Raidisseur
        Dim Zg As Double
        Dim Iz As Double
        Dim Iz_Net As Double
        Dim Zg_Net As Double
        Dim z_m_top As Double
        Dim z_m_bot As Double

        '==> Calcul des propritets de la section
        Call ProprietesElastiquesSectionAcier(MyBeam.HMembSupOri, MyBeam.HMembInfOri, MyBeam.SectionSup.Bf, MyBeam.SectionInf.Bf, _
                                 MyBeam.SectionSup.Tf, MyBeam.SectionInf.Tf, MyBeam.SectionSup.Tw, MyBeam.SectionInf.Tw, _
                                 MyBeam.SectionSup.Rc, MyBeam.SectionInf.Rc, Aire, Iyy, Zg)

        ' Gross Iz is computed from the same original member heights and plate sizes as the gross
        ' area and Iyy above; it is also the base value that InertieZSectionNetteLWO reduces for
        ' each opening.
        Call InertieZSection(MyBeam.HMembSupOri, MyBeam.HMembInfOri, MyBeam.SectionSup.Bf, MyBeam.SectionInf.Bf, _
                               MyBeam.SectionSup.Tf, MyBeam.SectionInf.Tf, MyBeam.SectionSup.Tw, MyBeam.SectionInf.Tw, _
                               MyBeam.SectionSup.Rc, MyBeam.SectionInf.Rc, Iz)
        ' When the table is not the main entry, no page break or chapter title is written and it
        ' continues on the current page.
        If lMainTitle Then
            SautePage()
            AddTitre(2, Bloc("CCHARTITLE"), False)
        End If
        If lIsCharNOC Then AddTitre(3, Bloc("LWOCHARNOC"), False)

        ' Every row is opened with 11 as the cell count and then gets exactly 11 cells (one label
        ' column plus ten values), so adding a column means changing every row in the same way.
        AddLigneNDC("\TABLEAU 5")
        LineWidth = 7
        InitialiseLigne(11, HLIGNEENTETE)
        ' Blank cell above the row-label column.
        AddCellule(12, 0, PositionTexteInCell.Centre, "")
        AddCelluleFond(8, LineWidth, PositionTexteInCell.Centre, "A")
        AddCelluleFond(8, LineWidth, PositionTexteInCell.Centre, "z")
        AddCelluleFond(8, LineWidth, PositionTexteInCell.Centre, "I\-yy\=")
        AddCelluleFond(8, LineWidth, PositionTexteInCell.Centre, "I\-zz\=")
        AddCelluleFond(8, LineWidth, PositionTexteInCell.Centre, "A\-m,top\=")
        AddCelluleFond(8, LineWidth, PositionTexteInCell.Centre, "I\-yy,m,top\=")
        AddCelluleFond(8, LineWidth, PositionTexteInCell.Centre, "z\-m,top\=")
        AddCelluleFond(8, LineWidth, PositionTexteInCell.Centre, "A\-m,bot\=")
        AddCelluleFond(8, LineWidth, PositionTexteInCell.Centre, "I\-yy,m,bot\=")
        AddCelluleFond(8, LineWidth, PositionTexteInCell.Centre, "z\-m,bot\=")

        ' Second header row holds the units in the same column order as the labels: length squared
        ' for areas, the second length unit for positions, length to the fourth for inertias.
        LineWidth = 13
        InitialiseLigne(11, HLIGNEENTETE)
        AddCellule(12, 0, PositionTexteInCell.Centre, "")
        AddCelluleFond(8, LineWidth, PositionTexteInCell.Centre, "(" & tabUnitLongueur(1) & "\+2\=)")
        AddCelluleFond(8, LineWidth, PositionTexteInCell.Centre, "(" & tabUnitLongueur(2) & ")")
        AddCelluleFond(8, LineWidth, PositionTexteInCell.Centre, "(" & tabUnitLongueur(1) & "\+4\=)")
        AddCelluleFond(8, LineWidth, PositionTexteInCell.Centre, "(" & tabUnitLongueur(1) & "\+4\=)")
        AddCelluleFond(8, LineWidth, PositionTexteInCell.Centre, "(" & tabUnitLongueur(1) & "\+2\=)")
        AddCelluleFond(8, LineWidth, PositionTexteInCell.Centre, "(" & tabUnitLongueur(1) & "\+4\=)")
        AddCelluleFond(8, LineWidth, PositionTexteInCell.Centre, "(" & tabUnitLongueur(2) & ")")
        AddCelluleFond(8, LineWidth, PositionTexteInCell.Centre, "(" & tabUnitLongueur(1) & "\+2\=)")
        AddCelluleFond(8, LineWidth, PositionTexteInCell.Centre, "(" & tabUnitLongueur(1) & "\+4\=)")
        AddCelluleFond(8, LineWidth, PositionTexteInCell.Centre, "(" & tabUnitLongueur(2) & ")")

        ' HAUT Ligne
        InitialiseLigne(11, HLIGNE)
        ' The gross row fills only the four whole-section columns; the six tee columns stay empty
        ' so the row still has 11 cells.
        AddCellule(12, 15, PositionTexteInCell.Centre, Bloc("CGROSSSECTION"))
        AddCellule(8, 12, PositionTexteInCell.Centre, GetStringInUnit(Aire, Enu_TypeVariable.AireCM2, 4, 3, False))
        AddCellule(8, 12, PositionTexteInCell.Centre, GetStringInUnit(Zg, Enu_TypeVariable.DimensionNDC, 4, 3, False))
        AddCellule(8, 12, PositionTexteInCell.Centre, GetStringInUnit(Iyy, Enu_TypeVariable.InertieCM4, 4, 3, False))
        AddCellule(8, 12, PositionTexteInCell.Centre, GetStringInUnit(Iz, Enu_TypeVariable.InertieCM4, 4, 3, False))
        AddCellule(8, 12, PositionTexteInCell.Centre, "")
        AddCellule(8, 12, PositionTexteInCell.Centre, "")
        AddCellule(8, 12, PositionTexteInCell.Centre, "")
        AddCellule(8, 12, PositionTexteInCell.Centre, "")
        AddCellule(8, 12, PositionTexteInCell.Centre, "")
        AddCellule(8, 12, PositionTexteInCell.Centre, "")

        ' With no openings the loop is skipped and the table holds only the two header rows and
        ' the gross row.
        For IndO = 0 To MyBeam.Ouvertures.Count - 1

            InitialiseLigne(11, HLIGNE)
            ' Openings are numbered from 1 in the report while the collection index starts at 0.
            AddCellule(12, 15, PositionTexteInCell.Centre, Bloc("CNETSECTIONLWO") & " no " & IndO + 1)


            ' Raidi is true for single- or double-sided longitudinal stiffening; Raidi_Double only
            ' for double-sided.
            Raidi = (MyBeam.Ouvertures(IndO).RaidissageLongi = Cls_Ouverture.Enu_RaidissageLongi.DoubleSided Or _
                        MyBeam.Ouvertures(IndO).RaidissageLongi = Cls_Ouverture.Enu_RaidissageLongi.SingleSided)
            Raidi_Double = MyBeam.Ouvertures(IndO).RaidissageLongi = Cls_Ouverture.Enu_RaidissageLongi.DoubleSided
            H_o = MyBeam.Ouvertures(IndO).Hauteur
            ' The web depth left beside the opening is split evenly between the tees, then shifted
            ' by the eccentricity, so ztop + zbot always equals Ht - H_o. Example: Ht = 400, H_o =
            ' 200, Dtop = 20 gives (400-200)/2 = 100, so ztop = 80 and zbot = 120.
            Dtop = MyBeam.Ouvertures(IndO).Excentrement(MyBeam.SectionSup.Ht / 2)
            ztop = (MyBeam.SectionSup.Ht - H_o) / 2 - Dtop
            zbot = (MyBeam.SectionSup.Ht - H_o) / 2 + Dtop
            ' The same stiffener data feeds the net-section, net Iz and both tee calculations of
            ' this opening.
            MyStruc_Rd = MyBeam.Ouvertures(IndO).Raidisseur

            '=> Calcul des propritets de la section Ouverture
            Call ProprietesSectionNetteLWO(MyBeam.SectionSup, H_o, MyBeam.Ouvertures(IndO).Excentrement(MyBeam.SectionSup.Ht / 2), _
                                           Raidi, Raidi_Double, MyStruc_Rd, Aire_Net, Iyy_Net, Zg_Net)
            '=> Calcul de l'inertie z_z de la section net
            Iz_Net = InertieZSectionNetteLWO(Iz, MyBeam.SectionSup, H_o, Raidi And Raidi_Double, MyStruc_Rd)

            ' Net values for this opening fill the four whole-section columns; Iz_Net was computed
            ' with Raidi And Raidi_Double, which is true only for double-sided stiffening.
            AddCellule(8, 12, PositionTexteInCell.Centre, GetStringInUnit(Aire_Net, Enu_TypeVariable.AireCM2, 4, 3, False))
            AddCellule(8, 12, PositionTexteInCell.Centre, GetStringInUnit(Zg_Net, Enu_TypeVariable.DimensionNDC, 4, 3, False))
            AddCellule(8, 12, PositionTexteInCell.Centre, GetStringInUnit(Iyy_Net, Enu_TypeVariable.InertieCM4, 4, 3, False))
            AddCellule(8, 12, PositionTexteInCell.Centre, GetStringInUnit(Iz_Net, Enu_TypeVariable.InertieCM4, 4, 3, False))

            ' Both tees use the upper section's plate sizes and flange width; only the tee depth
            ' (ztop or zbot) differs between the two calls.
            ProprietesElastiqueTeRaidiLWO(MyBeam.SectionSup, ztop, MyBeam.SectionSup.Bf, Raidi, Raidi_Double, MyStruc_Rd, False, 0, Aire_m_top, Iyy_top, Iyy_m_top, z_m_top)
            ProprietesElastiqueTeRaidiLWO(MyBeam.SectionSup, zbot, MyBeam.SectionSup.Bf, Raidi, Raidi_Double, MyStruc_Rd, False, 0, Aire_m_bot, Iyy_top, Iyy_m_bot, z_m_bot)

            ' Cells must follow the header order: area, inertia, then position, top tee before
            ' bottom tee.
            AddCellule(8, 12, PositionTexteInCell.Centre, GetStringInUnit(Aire_m_top, Enu_TypeVariable.AireCM2, 4, 3, False))
            AddCellule(8, 12, PositionTexteInCell.Centre, GetStringInUnit(Iyy_m_top, Enu_TypeVariable.InertieCM4, 4, 3, False))
            AddCellule(8, 12, PositionTexteInCell.Centre, GetStringInUnit(z_m_top, Enu_TypeVariable.DimensionNDC, 4, 3, False))
            AddCellule(8, 12, PositionTexteInCell.Centre, GetStringInUnit(Aire_m_bot, Enu_TypeVariable.AireCM2, 4, 3, False))
            AddCellule(8, 12, PositionTexteInCell.Centre, GetStringInUnit(Iyy_m_bot, Enu_TypeVariable.InertieCM4, 4, 3, False))
            AddCellule(8, 12, PositionTexteInCell.Centre, GetStringInUnit(z_m_bot, Enu_TypeVariable.DimensionNDC, 4, 3, False))

        Next IndO
        ' The table is closed before the legend lines so they print as plain text under it.
        FinTableau()

        SauteLigne()

        ' Legend lines use \T tab positions to align symbol and explanation in two columns.
        AddLigneNDC("\T10A : \T15" & Bloc("CAREA") & _
                    "\T50z : \T55" & Bloc("CCENTROIDLWO"))
        AddLigneNDC("\T10I\-yy\= :\T15" & Bloc("CINERTIAYY") & _
                    "\T50I\-zz\= :\T55" & Bloc("CINERTIAZZ"))

        AddLigneNDC("\T10A\-m,top\=, I\-yy,m,top\= : \T25" & Bloc("CMTOP"))
        AddLigneNDC("\T10A\-m,bot\=, I\-yy,m,bot\= : \T25" & Bloc("CMBOT"))
        AddLigneNDC("\T10z\-m,top\=, z\-m,bot\= : \T25" & Bloc("CMZ"))
        ' Second line of the z explanation, indented to the same tab as the text above it.
        AddLigneNDC("\T25" & Bloc("CMZ2"))

    End Sub

    ''' <summary>
    ''' Writes a three-column table comparing gross and net section values. Net depths come either
    ''' from the largest isolated web opening or, for other cut types, from half the Diametre.
    ''' </summary>
    Private Sub EditionCaracteristiquesSection(ByVal MyBeam As Cls_Beam)

        Dim Aire As Double
        Dim AireNet As Double
        Dim Iyy As Double
        Dim Iyy_Net As Double
        Dim Iz As Double
        Dim Zg As Double
        Dim Zg_Net As Double
        Dim H_o As Double
        Dim PosH As Integer
        ' Selects which geometry gives the net-section depths ztop and zbot.
        Dim lIsLWO As Boolean = MyBeam.Decoupe = Cls_Beam.Enu_TypeDecoupe.IsolatedWebOpening
        Dim HOuvCritic As Double
        Dim Ioo As Double
        Dim ztop As Double
        Dim zbot As Double
        Dim NbOuv As Integer = MyBeam.Ouvertures.Count()

        '==> Calcul des propritets de la section
        Call ProprietesElastiquesSectionAcier(MyBeam.HMembSupOri, MyBeam.HMembInfOri, MyBeam.SectionSup.Bf, MyBeam.SectionInf.Bf, _
                                              MyBeam.SectionSup.Tf, MyBeam.SectionInf.Tf, MyBeam.SectionSup.Tw, MyBeam.SectionInf.Tw, _
                                              MyBeam.SectionSup.Rc, MyBeam.SectionInf.Rc, Aire, Iyy, Zg)
        ' ztop and zbot end up as the web depth remaining above and below the hole, with the
        ' flange thickness removed.
        If lIsLWO Then
            '==> Get LE Critical opening
            If NbOuv < 1 Then
                ' Without openings the full member heights are used, so the net section takes the
                ' member heights less the flange thickness.
                ztop = MyBeam.HMembSupOri
                zbot = MyBeam.HMembInfOri

            Else
                ' The net column describes only the largest opening; its index is kept for the
                ' footnote.
                PosH = MyBeam.IndiceOuvertureLWOlaPlusGrande
                HOuvCritic = MyBeam.Ouvertures(PosH).Hauteur

                ' position of the H criti from origin
                H_o = MyBeam.Ouvertures(PosH).yPos - MyBeam.HMembInfOri

                ' Here H_o is the offset of the opening's yPos from HMembInfOri, not an opening
                ' height. Example: both member heights 200, HOuvCritic = 160, yPos = 220 gives H_o
                ' = 20, ztop = 200-80-20 = 100, zbot = 200-80+20 = 140, before the flange
                ' thickness is subtracted.
                ztop = MyBeam.HMembSupOri - HOuvCritic / 2 - H_o
                zbot = MyBeam.HMembInfOri - HOuvCritic / 2 + H_o
            End If

            ' Both depths are reduced by the upper section's flange thickness.
            ztop -= MyBeam.SectionSup.Tf
            zbot -= MyBeam.SectionSup.Tf
        Else
            ' For other cut types each member loses half the Diametre and its own flange
            ' thickness.
            ztop = MyBeam.HMembSupOri - MyBeam.Diametre / 2 - MyBeam.SectionSup.Tf
            zbot = MyBeam.HMembInfOri - MyBeam.Diametre / 2 - MyBeam.SectionInf.Tf
        End If

        ' The net calculation takes the overall original height and both sections' plate sizes,
        ' with the remaining depths computed above.
        Call ProprietesSectionNette(MyBeam.HauteurOri, MyBeam.SectionSup.Bf, MyBeam.SectionSup.Tf, MyBeam.SectionSup.Tw, MyBeam.SectionSup.Rc, _
                    MyBeam.SectionInf.Bf, MyBeam.SectionInf.Tf, MyBeam.SectionInf.Tw, MyBeam.SectionInf.Rc, _
                    ztop, zbot, _
                    AireNet, Iyy_Net, Zg_Net)

        Call InertieZSection(MyBeam.HMembSupOri, MyBeam.HMembInfOri, MyBeam.SectionSup.Bf, MyBeam.SectionInf.Bf, _
                                   MyBeam.SectionSup.Tf, MyBeam.SectionInf.Tf, MyBeam.SectionSup.Tw, MyBeam.SectionInf.Tw, _
                                   MyBeam.SectionSup.Rc, MyBeam.SectionInf.Rc, Iz)
        ' Ioo removes from the gross Iz two web strips, each Diametre/2 tall, using the rectangle
        ' formula h·t³/12, which gives (D/24)·(Tw_sup³ + Tw_inf³). Example: D = 300, both Tw = 10
        ' gives 12.5 × 2000 = 25000 removed. Diametre is used here in the isolated-opening case
        ' too.
        Ioo = Iz - (MyBeam.Diametre / 24) * (MyBeam.SectionSup.Tw ^ 3 + MyBeam.SectionInf.Tw ^ 3)

        AddTitre(2, Bloc("CCHARTITLE"), True)
        AddLigneNDC("\TABLEAU 25")
        InitialiseLigne(3, HLIGNEENTETE)
        AddCellule(25, 0, PositionTexteInCell.Centre, "")
        AddCelluleFond(15, 15, PositionTexteInCell.Centre, Bloc("CGROSSSECTION"))
        ' The asterisk ties the net column to the footnote row added after the inertia rows.
        If lIsLWO And NbOuv > 0 Then
            AddCelluleFond(15, 15, PositionTexteInCell.Centre, Bloc("CNETSECTION") & " (*)")
        Else
            AddCelluleFond(15, 15, PositionTexteInCell.Centre, Bloc("CNETSECTION"))
        End If

        InitialiseLigne(3, HLIGNE)
        ' Each value row has three cells: the label with its unit, then the gross value, then the
        ' net value.
        AddCelluleFond(25, 15, PositionTexteInCell.Droite, Bloc("CAREA") & " (" & tabUnitLongueur(1) & "\+2\=)")
        AddCellule(15, 12, PositionTexteInCell.Centre, GetStringInUnit(Aire, Enu_TypeVariable.AireCM2, 4, 3, False))
        AddCellule(15, 12, PositionTexteInCell.Centre, GetStringInUnit(AireNet, Enu_TypeVariable.AireCM2, 4, 3, False))

        InitialiseLigne(3, HLIGNE)
        AddCelluleFond(25, 15, PositionTexteInCell.Droite, Bloc("CCENTROID") & " (" & tabUnitLongueur(2) & ")")
        AddCellule(15, 12, PositionTexteInCell.Centre, GetStringInUnit(Zg, Enu_TypeVariable.DimensionNDC, 4, 3, False))
        AddCellule(15, 12, PositionTexteInCell.Centre, GetStringInUnit(Zg_Net, Enu_TypeVariable.DimensionNDC, 4, 3, False))

        InitialiseLigne(3, HLIGNE)
        AddCelluleFond(25, 15, PositionTexteInCell.Droite, Bloc("CINERTIA") & " /yy (" & tabUnitLongueur(1) & "\+4\=)")
        AddCellule(15, 12, PositionTexteInCell.Centre, GetStringInUnit(Iyy, Enu_TypeVariable.InertieCM4, 4, 3, False))
        AddCellule(15, 12, PositionTexteInCell.Centre, GetStringInUnit(Iyy_Net, Enu_TypeVariable.InertieCM4, 4, 3, False))

        InitialiseLigne(3, HLIGNE)
        AddCelluleFond(25, 15, PositionTexteInCell.Droite, Bloc("CINERTIA") & " /zz (" & tabUnitLongueur(1) & "\+4\=)")
        AddCellule(15, 12, PositionTexteInCell.Centre, GetStringInUnit(Iz, Enu_TypeVariable.InertieCM4, 4, 3, False))
        ' The net zz cell shows Ioo, not a value from ProprietesSectionNette.
        AddCellule(15, 12, PositionTexteInCell.Centre, GetStringInUnit(Ioo, Enu_TypeVariable.InertieCM4, 4, 3, False))

        If lIsLWO And NbOuv > 0 Then
            InitialiseLigne(3, HLIGNE)
            AddCellule(25, 0, PositionTexteInCell.Centre, "")
            AddCellule(15, 0, PositionTexteInCell.Centre, "")
            ' The footnote numbers the opening from 1, as in the per-opening table.
            AddCellule(15, 15, PositionTexteInCell.Centre, "(*) at opening no " & PosH + 1)

        End If

        ' Closes the table; nothing else is written by this method.
        FinTableau()

    End Sub

End Module
