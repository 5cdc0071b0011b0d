Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Partial Module Mod_NoteDeCalcul

#Region "Déclaration de variables"

    Const STAB2 As String = "\T30"

#End Region


    ''' <summary>
    ''' Writes the placement section: the beam spacing on each side, the slab width each side
    ''' contributes, and, for the web-opening composite types, the slab-opening limits. lOut adds a
    ''' page break before the title.
    ''' </summary>
    Private Sub EditionImplantation(ByVal MyBeam As Cls_Beam, ByVal lOut As Boolean)
        Dim Largeur, Hauteur As Double
        Dim lNotAvailForWeb As Boolean

        ' Steel LWO beams still print the spacings and the figure but skip the available-width
        ' lines.
        lNotAvailForWeb = (MyBeam.Type = Cls_Beam.Enu_TypeBeam.LWOAcier)
        If lOut Then SautePage()
        AddTitre(2, Bloc("IMPLANTATION"))
        AddLigneNDC("\BAL")
        ' Edge and internal beams turn the spacings into widths differently. An edge beam keeps
        ' the whole edge-side spacing L1 and half of L2; an internal beam takes half of each.
        If MyBeam.lEdgeBeam Then
            AddLigneNDC(TABW2 & Bloc("IMTYEDGE"))  'Edge beam
            SauteLigne()
            ' The spacings print as L1 and L2 from sLDispo(0) and sLDispo(1). The same two values
            ' drive the width lines below.
            AddLigneNDC(TABW2 & Bloc("IMSPACING") & "\T30- " & Bloc("IMSPAEDGE") & " :" & "\T55L\-1\= = " & GetStringInUnit(MyBeam.sLDispo(0), Enu_TypeVariable.LongueurNDC, 4, 3, True))
            AddLigneNDC("\T30- " & Bloc("IMSPAADJBEAM") & " : " & "\T55L\-2\= = " & GetStringInUnit(MyBeam.sLDispo(1), Enu_TypeVariable.LongueurNDC, 4, 3, True))
            If Not lNotAvailForWeb Then
                SauteLigne()
                AddLigneNDC(TABW2 & Bloc("IMAVAILW") & " :")
                ' d1 equals the full edge spacing, since dividing by 1.0 leaves it unchanged.
                AddLigneNDC(STAB2 & Bloc("IMAVAILEW") & " :" & "\T55d\-1\= = " & GetStringInUnit(MyBeam.sLDispo(0) / 1.0, Enu_TypeVariable.LongueurNDC, 4, 3, True))
                AddLigneNDC(STAB2 & Bloc("IMAVAILAW") & " :" & "\T55d\-2\= = " & GetStringInUnit(MyBeam.sLDispo(1) / 2.0, Enu_TypeVariable.LongueurNDC, 4, 3, True))
                ' The total width is d1 + d2 = L1 + L2/2. For example, L1 = 1.2 and L2 = 3.0 give
                ' d1 = 1.2, d2 = 1.5 and a total of 2.7.
                AddLigneNDC(STAB2 & Bloc("IMAVAILTW") & " :" & "\T55d\-1\= + d\-2\= = " & GetStringInUnit(MyBeam.sLDispo(0) + MyBeam.sLDispo(1) / 2.0, Enu_TypeVariable.LongueurNDC, 4, 3, True))
                ' The available slab area is the span PorteeH times that total width. With the
                ' numbers above and PorteeH = 10, it is 27. Only the edge-beam branch prints this
                ' area.
                AddLigneNDC(STAB2 & Bloc("IMAVAILSURF") & " :" & "\T55S = " & GetStringInUnit(MyBeam.PorteeH * (MyBeam.sLDispo(0) + MyBeam.sLDispo(1) / 2.0), Enu_TypeVariable.AireLongueurNDC, 4, 3, True))
            End If
            SauteLigne()
            ' The figure line goes straight to MyNote.AddLigneInRapport rather than through
            ' AddLigneNDC, using the same directive form as the other figures in this routine.
            MyNote.AddLigneInRapport("\IMF EDGEB 70 20 0 CADRE")
        Else
            AddLigneNDC(TABW2 & Bloc("IMTYINTER"))  'Inter beam
            SauteLigne()
            AddLigneNDC(TABW2 & Bloc("IMSPACING") & "\T30- " & Bloc("IMSPAADJLEFT") & " :" & "\T55L\-1\= = " & GetStringInUnit(MyBeam.sLDispo(0), Enu_TypeVariable.LongueurNDC, 4, 3, True))
            AddLigneNDC("\T30- " & Bloc("IMSPAEDJRIGHT") & " : " & "\T55L\-2\= = " & GetStringInUnit(MyBeam.sLDispo(1), Enu_TypeVariable.LongueurNDC, 4, 3, True))
            If Not lNotAvailForWeb Then
                SauteLigne()
                AddLigneNDC(TABW2 & Bloc("IMAVAILW") & " :")
                ' For an internal beam, each side contributes half of its spacing.
                AddLigneNDC(STAB2 & Bloc("IMAVAILLW") & " :" & "\T55d\-1\= = " & GetStringInUnit(MyBeam.sLDispo(0) / 2.0, Enu_TypeVariable.LongueurNDC, 4, 3, True))
                AddLigneNDC(STAB2 & Bloc("IMAVAILRW") & " :" & "\T55d\-2\= = " & GetStringInUnit(MyBeam.sLDispo(1) / 2.0, Enu_TypeVariable.LongueurNDC, 4, 3, True))
                ' The total is (L1 + L2)/2. For example, L1 = 3.0 and L2 = 2.4 give 1.5 + 1.2 =
                ' 2.7.
                AddLigneNDC(STAB2 & Bloc("IMAVAILTW") & " :" & "\T55d\-1\= + d\-2\= = " & GetStringInUnit((MyBeam.sLDispo(0) + MyBeam.sLDispo(1)) / 2.0, Enu_TypeVariable.LongueurNDC, 4, 3, True))
            End If
            SauteLigne()
            MyNote.AddLigneInRapport("\IMF INTERB 70 20 0 CADRE")
        End If


        ' The slab-opening block is written only for the composite types 9 and 5. Or evaluates
        ' both comparisons, which has no effect here.
        If MyBeam.Type = Cls_Beam.Enu_TypeBeam.LWOMixte Or MyBeam.Type = Cls_Beam.Enu_TypeBeam.PoutreMixte Then
            AddLigneNDC("\BAL")
            SauteLigne()
            ' When the slab has an opening (lTremie), the maximum widths on each side come from
            ' Dalle.sLMax(0) and sLMax(1), and a figure follows. Otherwise a single line states
            ' that there is none.
            If MyBeam.Dalle.lTremie Then
                AddLigneNDC(TABW2 & Bloc("IMSOPENING"))
                AddLigneNDC(TABW2 & Bloc("IMSOMAXW") & "\T30- " & Bloc("IMSOMAXLW") & " :" & "\T55L\-1,max\= = " & GetStringInUnit(MyBeam.Dalle.sLMax(0), Enu_TypeVariable.LongueurNDC, 4, 3, True))
                ' "\TW2" here is the same text as TABW2, so this line is indented like the one
                ' above.
                AddLigneNDC("\TW2\T30- " & Bloc("IMSOMAXRW") & " :" & "\T55L\-2,max\= = " & GetStringInUnit(MyBeam.Dalle.sLMax(1), Enu_TypeVariable.LongueurNDC, 4, 3, True))
                MyNote.AddLigneInRapport("\IMF MAXW 70 20 0 CADRE")
            Else
                AddLigneNDC(TABW2 & Bloc("IMSONO"))
            End If
        End If

    End Sub

    ''' <summary>
    ''' Builds the section-property table in three blocks: steel only (gross and net through the
    ''' opening), composite with the short-term ratio, and composite with the long-term ratio. The
    ''' same output variables are reused for each block, so each block's rows must be added before
    ''' the next calculation overwrites them.
    ''' </summary>
    Private Sub EditionCaracteristiquesSectionMixte(ByVal MyBeam As Cls_Beam)
        Dim A, Aired, Aireg As Double
        Dim Iyyd, Iyyg As Double
        Dim YcentroideD, YcentroideG, Zz As Double
        Dim Iy As Double
        Dim beff As Double
        Dim d0, n1 As Double

        ' Computes the gross steel section from both tee heights, flanges, webs and root radii.
        ' The results come back in Aired, Iyyd and YcentroideD (the "d" set), which feed the gross
        ' column.
        ProprietesElastiquesSectionAcier(MyBeam.HMembSupOri, MyBeam.HMembInfOri, MyBeam.SectionSup.Bf, MyBeam.SectionInf.Bf, MyBeam.SectionSup.Tf, MyBeam.SectionInf.Tf, MyBeam.SectionSup.Tw, MyBeam.SectionInf.Tw, MyBeam.SectionSup.Rc, MyBeam.SectionInf.Rc, Aired, Iyyd, YcentroideD)

        ' Computes the net section at the opening. Each tee keeps a web height equal to its member
        ' height minus half the diameter minus its flange; for example, HMembSupOri = 300,
        ' Diametre = 200 and Tf = 15 leave 185. The results fill the "g" set for the net column.
        ProprietesSectionNette(MyBeam.HauteurOri, MyBeam.SectionSup.Bf, MyBeam.SectionSup.Tf, MyBeam.SectionSup.Tw, MyBeam.SectionSup.Rc, MyBeam.SectionInf.Bf, MyBeam.SectionInf.Tf, MyBeam.SectionInf.Tw, MyBeam.SectionInf.Rc, MyBeam.HMembSupOri - MyBeam.Diametre / 2 - MyBeam.SectionSup.Tf, MyBeam.HMembInfOri - MyBeam.Diametre / 2 - MyBeam.SectionInf.Tf, Aireg, Iyyg, YcentroideG)

        ' Gross inertia about the weak axis, shown in the /zz row of the gross column.
        InertieZSection(MyBeam.HMembSupOri, MyBeam.HMembInfOri, MyBeam.SectionSup.Bf, MyBeam.SectionInf.Bf, MyBeam.SectionSup.Tf, MyBeam.SectionInf.Tf, MyBeam.SectionSup.Tw, MyBeam.SectionInf.Tw, MyBeam.SectionSup.Rc, MyBeam.SectionInf.Rc, Zz)

        ' Net weak-axis inertia. The hole removes from each web a strip of height Diametre/2 and
        ' thickness Tw, whose own inertia is (D/2)·Tw³/12 = D·Tw³/24. For D = 200 and Tw = 10 and
        ' 12, this removes 200/24 × (1000 + 1728) ≈ 22733 from Zz.
        Iy = Zz - MyBeam.Diametre / 24 * (MyBeam.SectionSup.Tw ^ 3 + MyBeam.SectionInf.Tw ^ 3)

        SautePage()
        AddTitre(2, Bloc("CCHARTITLE"), False)
        AddLigneNDC("\TABLEAU 16")
        'Profilé
        InitialiseLigne(3, HLIGNEENTETE) 'Titre
        ' The header row has a blank 25-wide label column plus two 15-wide value columns. Their
        ' total of 55 matches the single 55-wide title rows, so these widths must change together.
        AddCellule(25, 0, PositionTexteInCell.Centre, "")
        AddCelluleFond(15, 15, PositionTexteInCell.Centre, Bloc("CGROSSSECTION"))
        AddCelluleFond(15, 15, PositionTexteInCell.Centre, Bloc("CNETSECTION"))
        InitialiseLigne(1, HLIGNEENTETE) 'Titre
        AddCelluleFond(55, 15, PositionTexteInCell.Centre, Bloc("CNONCOMPOSITE"))
        InitialiseLigne(3, HLIGNE) 'Area
        ' Unit labels come from tabUnitLongueur: index 1, raised to 2 or 4, for area and inertia,
        ' and index 2 for the centroid.
        AddCelluleFond(25, 15, PositionTexteInCell.Droite, Bloc("CAREA") & " (" & tabUnitLongueur(1) & "\+2\=)")
        AddCellule(15, 12, PositionTexteInCell.Centre, GetStringInUnit(Aired, Enu_TypeVariable.AireCM2, 4, 3, False))
        AddCellule(15, 12, PositionTexteInCell.Centre, GetStringInUnit(Aireg, Enu_TypeVariable.AireCM2, 4, 3, False))
        'Profilé
        InitialiseLigne(3, HLIGNE) 'Ycentroid
        AddCelluleFond(25, 15, PositionTexteInCell.Droite, Bloc("CCENTROID") & " (" & tabUnitLongueur(2) & ")")
        AddCellule(15, 12, PositionTexteInCell.Centre, GetStringInUnit(YcentroideD, Enu_TypeVariable.DimensionNDC, 4, 3, False))
        AddCellule(15, 12, PositionTexteInCell.Centre, GetStringInUnit(YcentroideG, Enu_TypeVariable.DimensionNDC, 4, 3, False))
        'Profilé
        InitialiseLigne(3, HLIGNE) 'I 
        AddCelluleFond(25, 15, PositionTexteInCell.Droite, Bloc("CINERTIA") & " /yy (" & tabUnitLongueur(1) & "\+4\=)")
        AddCellule(15, 12, PositionTexteInCell.Centre, GetStringInUnit(Iyyd, Enu_TypeVariable.InertieCM4, 4, 3, False))
        AddCellule(15, 12, PositionTexteInCell.Centre, GetStringInUnit(Iyyg, Enu_TypeVariable.InertieCM4, 4, 3, False))
        'Profilé
        InitialiseLigne(3, HLIGNE) 'I net, warping
        AddCelluleFond(25, 15, PositionTexteInCell.Droite, Bloc("CINERTIA") & " /zz (" & tabUnitLongueur(1) & "\+4\=)")
        AddCellule(15, 12, PositionTexteInCell.Centre, GetStringInUnit(Zz, Enu_TypeVariable.InertieCM4, 4, 3, False))
        AddCellule(15, 12, PositionTexteInCell.Centre, GetStringInUnit(Iy, Enu_TypeVariable.InertieCM4, 4, 3, False))

        'Ajout de la section participante
        beff = LargeurParticipanteMixte(MyBeam.PorteeH / 2, MyBeam.PorteeH, MyBeam)
        ' The slab enters the composite calculations as d0 (EpaisseurResistante) plus the
        ' remaining thickness Epaisseur − d0. beff, taken at mid-span (PorteeH/2) just above,
        ' applies to both load durations.
        d0 = MyBeam.Dalle.EpaisseurResistante

        'Calcul des propriétés de section pour le court-terme
        n1 = MyBeam.Dalle.Beton.CoefficientEquivalence(False)
        ' Recomputes the gross ("d") and net ("g") sets as composite sections, using the ratio n1
        ' from CoefficientEquivalence(False). This overwrites the steel-only values already
        ' written in the rows above.
        ProprietesElastiquesSectionMixte(MyBeam.HMembSupOri, MyBeam.HMembInfOri, MyBeam.SectionSup.Bf, MyBeam.SectionInf.Bf, _
                                    MyBeam.SectionSup.Tf, MyBeam.SectionInf.Tf, MyBeam.SectionSup.Tw, MyBeam.SectionInf.Tw, _
                                    MyBeam.SectionSup.Rc, MyBeam.SectionInf.Rc, beff, d0, (MyBeam.Dalle.Epaisseur - d0), n1, 1000, _
                                    Aired, Iyyd, YcentroideD)

        ProprietesElastiquesSectionMixteNette(MyBeam.HMembSupOri, MyBeam.HMembInfOri, MyBeam.SectionSup.Bf, _
                                              MyBeam.SectionInf.Bf, MyBeam.SectionSup.Tf, MyBeam.SectionInf.Tf, _
                                              MyBeam.SectionSup.Tw, MyBeam.SectionInf.Tw, MyBeam.SectionSup.Rc, _
                                              MyBeam.SectionInf.Rc, MyBeam.Diametre, beff, d0, (MyBeam.Dalle.Epaisseur - d0), n1, 1000, _
                                              Aireg, Iyyg, YcentroideG)

        InitialiseLigne(1, HLIGNEENTETE) 'Titre
        AddCelluleFond(55, 7, PositionTexteInCell.Centre, Bloc("CCOMPOSITE"))
        InitialiseLigne(1, HLIGNEENTETE) 'Titre
        ' The ratio used is printed in the block title, so each composite block states its own n.
        AddCelluleFond(55, 13, PositionTexteInCell.Centre, Bloc("CDEADLOADS") & " - n = " & GetStringInUnit(n1, Enu_TypeVariable.SansDimension, 4, 1, False))
        'Combiné
        InitialiseLigne(3, HLIGNE) 'Area
        AddCelluleFond(25, 15, PositionTexteInCell.Droite, Bloc("CAREA") & " (" & tabUnitLongueur(1) & "\+2\=)")
        AddCellule(15, 12, PositionTexteInCell.Centre, GetStringInUnit(Aired, Enu_TypeVariable.AireCM2, 4, 3, False))
        AddCellule(15, 12, PositionTexteInCell.Centre, GetStringInUnit(Aireg, Enu_TypeVariable.AireCM2, 4, 3, False))
        'Combiné
        InitialiseLigne(3, HLIGNE) 'Ycentroid
        AddCelluleFond(25, 15, PositionTexteInCell.Droite, Bloc("CCENTROID") & " (" & tabUnitLongueur(2) & ")")
        AddCellule(15, 12, PositionTexteInCell.Centre, GetStringInUnit(YcentroideD, Enu_TypeVariable.DimensionNDC, 4, 3, False))
        AddCellule(15, 12, PositionTexteInCell.Centre, GetStringInUnit(YcentroideG, Enu_TypeVariable.DimensionNDC, 4, 3, False))
        'Combiné
        InitialiseLigne(3, HLIGNE) 'I 
        AddCelluleFond(25, 15, PositionTexteInCell.Droite, Bloc("CINERTIA") & " /yy (" & tabUnitLongueur(1) & "\+4\=)")
        AddCellule(15, 12, PositionTexteInCell.Centre, GetStringInUnit(Iyyd, Enu_TypeVariable.InertieCM4, 4, 3, False))
        AddCellule(15, 12, PositionTexteInCell.Centre, GetStringInUnit(Iyyg, Enu_TypeVariable.InertieCM4, 4, 3, False))

        'Calcul de propriétés pour le long terme
        n1 = MyBeam.Dalle.Beton.CoefficientEquivalence(True)
        ' Repeats the same pair of calculations with the ratio from CoefficientEquivalence(True).
        ' beff and the slab thicknesses are unchanged, so only n differs from the previous block.
        ProprietesElastiquesSectionMixte(MyBeam.HMembSupOri, MyBeam.HMembInfOri, MyBeam.SectionSup.Bf, MyBeam.SectionInf.Bf, _
                                    MyBeam.SectionSup.Tf, MyBeam.SectionInf.Tf, MyBeam.SectionSup.Tw, MyBeam.SectionInf.Tw, _
                                    MyBeam.SectionSup.Rc, MyBeam.SectionInf.Rc, beff, d0, (MyBeam.Dalle.Epaisseur - d0), n1, 1000, _
                                    Aired, Iyyd, YcentroideD)

        ProprietesElastiquesSectionMixteNette(MyBeam.HMembSupOri, MyBeam.HMembInfOri, MyBeam.SectionSup.Bf, _
                                              MyBeam.SectionInf.Bf, MyBeam.SectionSup.Tf, MyBeam.SectionInf.Tf, _
                                              MyBeam.SectionSup.Tw, MyBeam.SectionInf.Tw, MyBeam.SectionSup.Rc, _
                                              MyBeam.SectionInf.Rc, MyBeam.Diametre, beff, d0, (MyBeam.Dalle.Epaisseur - d0), n1, 1000, _
                                              Aireg, Iyyg, YcentroideG)
        InitialiseLigne(1, HLIGNEENTETE) 'Titre
        AddCelluleFond(55, 7, PositionTexteInCell.Centre, Bloc("CCOMPOSITE"))
        InitialiseLigne(1, HLIGNEENTETE) 'Titre
        AddCelluleFond(55, 13, PositionTexteInCell.Centre, Bloc("CLIVELOADS") & " - n = " & GetStringInUnit(n1, Enu_TypeVariable.SansDimension, 4, 1, False))
        'Combiné
        InitialiseLigne(3, HLIGNE) 'Area
        AddCelluleFond(25, 15, PositionTexteInCell.Droite, Bloc("CAREA") & " (" & tabUnitLongueur(1) & "\+2\=)")
        AddCellule(15, 12, PositionTexteInCell.Centre, GetStringInUnit(Aired, Enu_TypeVariable.AireCM2, 4, 3, False))
        AddCellule(15, 12, PositionTexteInCell.Centre, GetStringInUnit(Aireg, Enu_TypeVariable.AireCM2, 4, 3, False))
        'Combiné
        InitialiseLigne(3, HLIGNE) 'Ycentroid
        AddCelluleFond(25, 15, PositionTexteInCell.Droite, Bloc("CCENTROID") & " (" & tabUnitLongueur(2) & ")")
        AddCellule(15, 12, PositionTexteInCell.Centre, GetStringInUnit(YcentroideD, Enu_TypeVariable.DimensionNDC, 4, 3, False))
        AddCellule(15, 12, PositionTexteInCell.Centre, GetStringInUnit(YcentroideG, Enu_TypeVariable.DimensionNDC, 4, 3, False))
        'Combiné
        InitialiseLigne(3, HLIGNE) 'I 
        AddCelluleFond(25, 15, PositionTexteInCell.Droite, Bloc("CINERTIA") & " /yy (" & tabUnitLongueur(1) & "\+4\=)")
        AddCellule(15, 12, PositionTexteInCell.Centre, GetStringInUnit(Iyyd, Enu_TypeVariable.InertieCM4, 4, 3, False))
        AddCellule(15, 12, PositionTexteInCell.Centre, GetStringInUnit(Iyyg, Enu_TypeVariable.InertieCM4, 4, 3, False))

        FinTableau()
        ' The footnote after the table states beff, the mid-span participating width used in every
        ' composite row.
        AddLigneNDC("\T16\I" & Bloc("CPARTW") & " (" & GetStringInUnit(beff, Enu_TypeVariable.LongueurNDC, 3, 1, True) & ")\i")
    End Sub


    ''' <summary>
    ''' Writes one table of composite properties for one load duration: a gross row at mid-span,
    ''' then one row per web opening giving the net section and the two tees above and below it.
    ''' lMainTitle adds the page break and chapter title, as well as the closing legend.
    ''' </summary>
    Private Sub EditionCaracteristiquesSectionLWOMixte(ByVal MyBeam As Cls_Beam, ByVal lCourtTerme As Boolean, ByVal lMainTitle As Boolean)
        Dim A, Aired, Aireg As Double
        Dim Iyyd, Iyyg As Double
        Dim YcentroideD, YcentroideG As Double
        Dim beff As Double
        Dim d0, n1 As Double
        Dim Bdo, Hdo, ExcentrementO As Double
        Dim AiredO, IyydO, AiredI, IyydI, YcentroIG, YcentroIH As Double
        Dim AireNet, IyyNet, YcentroNet, YcentroOH, YcentroOG As Double
        Dim lTE, lRaid As Boolean
        Dim BmaxO As Double
        Dim Raid As struc_Raidisseur
        Dim i As Integer

        ' lCourtTerme selects both the ratio and the subtitle, so the short-term and long-term
        ' tables each need a separate call.
        n1 = MyBeam.Dalle.Beton.CoefficientEquivalence(lCourtTerme)
        d0 = MyBeam.Dalle.EpaisseurResistante
        Dim t As Double
        t = MyBeam.Dalle.Epaisseur - d0
        'Ajout de la section participante
        beff = LargeurParticipanteMixte(MyBeam.PorteeH / 2, MyBeam.PorteeH, MyBeam)
        ' Computes the gross composite section with beff at mid-span. The results land in A, Iyyd
        ' and YcentroideD and feed only the first data row.
        ProprietesElastiquesSectionMixte(MyBeam.HMembSupOri, MyBeam.HMembInfOri, MyBeam.SectionSup.Bf, MyBeam.SectionInf.Bf, _
        MyBeam.SectionSup.Tf, MyBeam.SectionInf.Tf, MyBeam.SectionSup.Tw, MyBeam.SectionInf.Tw, _
        MyBeam.SectionSup.Rc, MyBeam.SectionInf.Rc, beff, d0, t, n1, 1, _
        A, Iyyd, YcentroideD)

        If lMainTitle Then
            SautePage()
            AddTitre(2, Bloc("CCHARTITLE"), False)
        End If

        If lCourtTerme Then
            AddTitre(3, Bloc("LWOCHARCSHORT"), False)
        Else
            AddTitre(3, Bloc("LWOCHARCLONG"), False)
        End If

        ' Every row has 11 cells: a 12-wide label followed by ten 8-wide columns, 92 in total. The
        ' header, unit and data rows must all keep this count.
        AddLigneNDC("\TABLEAU 5")
        'Profilé
        i = 7
        InitialiseLigne(11, HLIGNEENTETE) 'Titre
        AddCellule(12, 0, PositionTexteInCell.Centre, "")
        AddCelluleFond(8, i, PositionTexteInCell.Centre, "L\-c\=")
        AddCelluleFond(8, i, PositionTexteInCell.Centre, "A")
        AddCelluleFond(8, i, PositionTexteInCell.Centre, "z")
        AddCelluleFond(8, i, PositionTexteInCell.Centre, "I\-yy\=")
        AddCelluleFond(8, i, PositionTexteInCell.Centre, "A\-m,top\=")
        AddCelluleFond(8, i, PositionTexteInCell.Centre, "I\-yy,m,top\=")
        AddCelluleFond(8, i, PositionTexteInCell.Centre, "z\-m,top\=")
        AddCelluleFond(8, i, PositionTexteInCell.Centre, "A\-m,bot\=")
        AddCelluleFond(8, i, PositionTexteInCell.Centre, "I\-yy,m,bot\=")
        AddCelluleFond(8, i, PositionTexteInCell.Centre, "z\-m,bot\=")
        'Profilé
        i = 13
        InitialiseLigne(11, HLIGNEENTETE) 'Titre
        AddCellule(12, 0, PositionTexteInCell.Centre, "")
        AddCelluleFond(8, i, PositionTexteInCell.Centre, "(" & tabUnitLongueur(2) & ")")
        AddCelluleFond(8, i, PositionTexteInCell.Centre, "(" & tabUnitLongueur(1) & "\+2\=)")
        AddCelluleFond(8, i, PositionTexteInCell.Centre, "(" & tabUnitLongueur(2) & ")")
        AddCelluleFond(8, i, PositionTexteInCell.Centre, "(" & tabUnitLongueur(1) & "\+4\=)")
        AddCelluleFond(8, i, PositionTexteInCell.Centre, "(" & tabUnitLongueur(1) & "\+2\=)")
        AddCelluleFond(8, i, PositionTexteInCell.Centre, "(" & tabUnitLongueur(1) & "\+4\=)")
        AddCelluleFond(8, i, PositionTexteInCell.Centre, "(" & tabUnitLongueur(2) & ")")
        AddCelluleFond(8, i, PositionTexteInCell.Centre, "(" & tabUnitLongueur(1) & "\+2\=)")
        AddCelluleFond(8, i, PositionTexteInCell.Centre, "(" & tabUnitLongueur(1) & "\+4\=)")
        AddCelluleFond(8, i, PositionTexteInCell.Centre, "(" & tabUnitLongueur(2) & ")")
        'Profilé
        InitialiseLigne(11, HLIGNE) 'Profilés
        ' The gross row has no tee values, so the six tee columns are left empty to keep the row
        ' at 11 cells.
        AddCellule(12, 15, PositionTexteInCell.Centre, Bloc("CGROSSSECTION"))
        AddCellule(8, 12, PositionTexteInCell.Centre, GetStringInUnit(beff, Enu_TypeVariable.DimensionNDC, 4, 3, False))
        AddCellule(8, 12, PositionTexteInCell.Centre, GetStringInUnit(A, Enu_TypeVariable.AireCM2, 4, 3, False))
        AddCellule(8, 12, PositionTexteInCell.Centre, GetStringInUnit(YcentroideD, Enu_TypeVariable.DimensionNDC, 4, 3, False))
        AddCellule(8, 12, PositionTexteInCell.Centre, GetStringInUnit(Iyyd, Enu_TypeVariable.InertieCM4, 4, 3, False))
        AddCellule(8, 12, PositionTexteInCell.Centre, "")
        AddCellule(8, 12, PositionTexteInCell.Centre, "")
        AddCellule(8, 12, PositionTexteInCell.Centre, "")
        AddCellule(8, 12, PositionTexteInCell.Centre, "")
        AddCellule(8, 12, PositionTexteInCell.Centre, "")
        AddCellule(8, 12, PositionTexteInCell.Centre, "")

        ' Writes one row per opening, labelled from 1. With no openings, only the gross row
        ' remains.
        For i = 0 To MyBeam.Ouvertures.Count - 1
            'Calcul au centre de l'ouverture
            InitialiseLigne(11, HLIGNE) 'Profilés
            AddCellule(12, 15, PositionTexteInCell.Centre, Bloc("CNETSECTIONLWO") & " no " & i + 1)

            ' lRaid holds for single- or double-sided longitudinal stiffening, and lTE only for
            ' double-sided. Both, together with Raid, are passed to the net and tee calculations.
            lRaid = MyBeam.Ouvertures(i).RaidissageLongi = Cls_Ouverture.Enu_RaidissageLongi.DoubleSided Or MyBeam.Ouvertures(i).RaidissageLongi = Cls_Ouverture.Enu_RaidissageLongi.SingleSided
            lTE = MyBeam.Ouvertures(i).RaidissageLongi = Cls_Ouverture.Enu_RaidissageLongi.DoubleSided
            Hdo = MyBeam.Ouvertures(i).Hauteur
            ExcentrementO = MyBeam.Ouvertures(i).Excentrement(MyBeam.SectionSup.Ht / 2)
            ' Tee depths beside the opening are (Ht − Hdo)/2 shifted by the eccentricity: minus
            ' for the tee feeding the top columns, plus for the bottom one. They therefore always
            ' sum to Ht − Hdo; for example, Ht = 600, Hdo = 300 and e = 50 give 100 and 200.
            YcentroIH = (MyBeam.SectionSup.Ht - Hdo) / 2 - ExcentrementO
            YcentroIG = (MyBeam.SectionSup.Ht - Hdo) / 2 + ExcentrementO
            Raid = MyBeam.Ouvertures(i).Raidisseur
            ' beff is recomputed at the opening's xPos, replacing the mid-span value. The gross
            ' row has already been written, so no later line needs the mid-span value.
            beff = LargeurParticipanteMixte(MyBeam.Ouvertures(i).xPos, MyBeam.PorteeH, MyBeam)
            ' Computes the net composite section at the opening, with the same slab thicknesses
            ' and ratio as the gross row. The results fill the first four columns after the label.
            ProprietesSectionNetteLWOMixte(MyBeam.SectionSup, Hdo, MyBeam.Ouvertures(i).Excentrement(MyBeam.SectionSup.Ht / 2), lRaid, lTE, Raid, beff, d0, t, n1, 1, AireNet, IyyNet, YcentroNet)
            AddCellule(8, 12, PositionTexteInCell.Centre, GetStringInUnit(beff, Enu_TypeVariable.DimensionNDC, 4, 3, False))
            AddCellule(8, 12, PositionTexteInCell.Centre, GetStringInUnit(AireNet, Enu_TypeVariable.AireCM2, 4, 3, False))
            AddCellule(8, 12, PositionTexteInCell.Centre, GetStringInUnit(YcentroNet, Enu_TypeVariable.DimensionNDC, 4, 3, False))
            AddCellule(8, 12, PositionTexteInCell.Centre, GetStringInUnit(IyyNet, Enu_TypeVariable.InertieCM4, 4, 3, False))

            ' Computes the top tee (depth YcentroIH) and then the bottom tee (YcentroIG).
            ' YcentroideG receives an output that this routine does not display, while YcentroOH
            ' and YcentroOG fill the z columns.
            ProprietesElastiqueTeRaidiLWO(MyBeam.SectionSup, YcentroIH, MyBeam.SectionSup.Bf, lRaid, lTE, Raid, False, 0, AiredO, YcentroideG, IyydO, YcentroOH)
            ProprietesElastiqueTeRaidiLWO(MyBeam.SectionSup, YcentroIG, MyBeam.SectionSup.Bf, lRaid, lTE, Raid, False, 0, AiredI, YcentroideG, IyydI, YcentroOG)

            AddCellule(8, 12, PositionTexteInCell.Centre, GetStringInUnit(AiredO, Enu_TypeVariable.AireCM2, 4, 3, False))
            AddCellule(8, 12, PositionTexteInCell.Centre, GetStringInUnit(IyydO, Enu_TypeVariable.InertieCM4, 4, 3, False))
            AddCellule(8, 12, PositionTexteInCell.Centre, GetStringInUnit(YcentroOH, Enu_TypeVariable.DimensionNDC, 4, 3, False))
            AddCellule(8, 12, PositionTexteInCell.Centre, GetStringInUnit(AiredI, Enu_TypeVariable.AireCM2, 4, 3, False))
            AddCellule(8, 12, PositionTexteInCell.Centre, GetStringInUnit(IyydI, Enu_TypeVariable.InertieCM4, 4, 3, False))
            AddCellule(8, 12, PositionTexteInCell.Centre, GetStringInUnit(YcentroOG, Enu_TypeVariable.DimensionNDC, 4, 3, False))
        Next
        FinTableau()
        SauteLigne()
        ' Only calls with lMainTitle set end with the legend that explains the column symbols.
        If lMainTitle Then
            AddLigneNDC("\T10A : \T15" & Bloc("CAREA") & "\T50z : \T55" & Bloc("CCENTROIDLWO"))
            AddLigneNDC("\T10I\-yy\= :\T15" & Bloc("CINERTIAYY") & "\T50L\-c\= :\T55" & Bloc("CLSLAB"))
            AddLigneNDC("\T10A\-m,top\=, I\-yy,m,top\= : \T25" & Bloc("CMTOP"))
            AddLigneNDC("\T10A\-m,bot\=, I\-yy,m,bot\= : \T25" & Bloc("CMBOT"))
            AddLigneNDC("\T10z\-m,top\=, z\-m,bot\= : \T25" & Bloc("CMZ"))
            AddLigneNDC("\T25" & Bloc("CMZ2"))
        End If
    End Sub


End Module
