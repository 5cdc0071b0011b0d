Imports LorlaZo.Mod_Declarations, LorlaZo.Mod_Outils

Partial Module Mod_NoteDeCalcul

#Region "Propriétés"

    ''' <summary>
    ''' Row height for the body rows of the lateral restraint table; the page-fit check in
    ''' EditionMaintienLateral uses the same 1.4 value.
    ''' </summary>
    ''' <summary>
    ''' Row height for the header row of the lateral restraint table.
    ''' </summary>

#End Region

#Region "Page 5 à n : Dalles collaborantes"
    ''' <summary>
    ''' Writes the composite-slab section of the report on a new page, in a fixed order: general
    ''' data, construction, concrete, steel deck (decked slabs only), connectors, then the connector
    ''' layout per zone. Every label comes from the Bloc dictionary by key, so each key used here
    ''' must exist in it. Codes such as \T31, \T50 and \T70 keep labels and values in aligned
    ''' columns across lines.
    ''' </summary>
    Private Sub EditionDalle(ByVal MyDalle As cls_Dalle)
        Dim Txt As String
        SautePage()
        AddTitre(2, Bloc("SLSLAB"))
        AddTitre(3, Bloc("SLGENERAL"), True)
        Select Case MyDalle.dType
            Case Cls_Dalle.Enu_TypeDalle.DalleAvecBac
                Select Case MyDalle.Bac.SensPorteur
                    Case Cls_Bac.Enu_SensPorteur.Longitudinal 'in LL
                        AddLigneNDC("\T31" & Bloc("SLSHEETL"))
                    Case Cls_Bac.Enu_SensPorteur.Perpendiculaire 'in LL
                        AddLigneNDC("\T31" & Bloc("SLSHEETN"))
                End Select
            Case Cls_Dalle.Enu_TypeDalle.DallePleine 'in LL
                ' For a solid slab, the text depends only on whether a precast slab is present.
                If MyDalle.lPreDalle Then
                    AddLigneNDC("\T31" & Bloc("SLPLEINPRESLAB"))
                Else
                    AddLigneNDC("\T31" & Bloc("SLPLEIN"))
                End If
        End Select
        AddLigneNDC("\T31" & Bloc("SLDEPTH") & " :" & "\T50" & "E = " & _
                    GetStringInUnit(MyDalle.Epaisseur, Enu_TypeVariable.DimensionNDC, 4, 1, True))
        ' The precast slab thickness line is printed only when lPreDalle is set, so solid slabs
        ' without one show E alone.
        If MyDalle.lPreDalle Then
            AddLigneNDC("\T31" & Bloc("SLPREDEPTH") & " :" & "\T50" & "e = " & _
                        GetStringInUnit(MyDalle.EpPreDalle, Enu_TypeVariable.DimensionNDC, 4, 1, True))
        End If


        'Construction    
        AddTitre(3, Bloc("SLCONSTRUCTION"), True)
        If MyDalle.lEtaiement Then
            AddLigneNDC("\T31" & Bloc("SLPROPPING"))
        Else
            AddLigneNDC("\T31" & Bloc("SLNOPROPPING"))
        End If

        'Beton    in LL
        AddTitre(3, Bloc("SLCONCRETE"), True)
        ' Lightweight concrete adds its own label before the class; the density, shrinkage and
        ' strength lines that follow are the same for both kinds.
        If MyDalle.Beton.lBetonLeger Then
            AddLigneNDC("\T31" & Bloc("SLLIGHTC") & " - " & Bloc("SLCLASS") & " :" & "\T50" & MyDalle.Beton.Classe)
        Else
            AddLigneNDC("\T31" & Bloc("SLCLASS") & " :" & "\T50" & MyDalle.Beton.Classe)
        End If
        AddLigneNDC("\T31" & Bloc("SLDENSITY") & " :" & "\T50" & Format(MyDalle.Beton.Densite, "0.") & " kg/m\+3\=")
        AddLigneNDC("\T31" & Bloc("SLSHRINK") & " :" & "\T50" & Format(MyDalle.Beton.Retrait, "0.") & " x10\+-6\=")
        Txt = "0.00"
        AddLigneNDC("\T31" & Bloc("SLPROP") & " :" & "\T50f\-ck\= = " & "\T55" & GetStringInUnit(MyDalle.Beton.ResistanceCompression, Enu_TypeVariable.Pression, 4, 2, True))
        AddLigneNDC("\T50f\-ctm\= = " & "\T55" & GetStringInUnit(MyDalle.Beton.ResistanceTraction, Enu_TypeVariable.Pression, 4, 3, True))
        AddLigneNDC("\T50E\-cm\= = " & "\T55" & GetStringInUnit(MyDalle.Beton.ModuleSecant, Enu_TypeVariable.Pression, 4, 0, True))
        ' CoefficientEquivalence(True) is printed under the short-term label and
        ' CoefficientEquivalence(False) under the long-term label, both with two decimals.
        AddLigneNDC("\T31" & Bloc("SLMODULARRATIO") & " :" & "\T50" & Bloc("SLSHORTTERM") & " : C\-Eq\= = " & Format(MyDalle.Beton.CoefficientEquivalence(True), "0.00"))
        AddLigneNDC("\T50" & Bloc("SLLONGTERM") & " : C\-Eq\= = " & Format(MyDalle.Beton.CoefficientEquivalence(False), "0.00"))


        'Bac Acier
        If MyDalle.dType = cls_Dalle.Enu_TypeDalle.DalleAvecBac Then
            AddTitre(3, Bloc("SSSTEELSHEET"), True)
            ' A deck taken from the base shows its label, while a custom deck shows only a generic
            ' line; the dimensions are printed in both cases.
            If MyDalle.Bac.lBase Then
                AddLigneNDC("\T31" & Bloc("SLSSBASE") & " : " & "\T50" & MyDalle.Bac.Etiquette)
            Else
                AddLigneNDC("\T31" & Bloc("SLSSCUSTOM"))
            End If
            AddLigneNDC("\T31" & Bloc("SLSSDIM") & "\T50b\-1\= =" & "\T55" & GetStringInUnit(MyDalle.Bac.b1, Enu_TypeVariable.DimensionNDC, 4, 1, True) _
                                                & "\T70b\-2\= =" & "\T75" & GetStringInUnit(MyDalle.Bac.b2, Enu_TypeVariable.DimensionNDC, 4, 1, True))
            AddLigneNDC("\T50e =" & "\T55" & GetStringInUnit(MyDalle.Bac.e, Enu_TypeVariable.DimensionNDC, 4, 1, True) _
                                        & "\T70h =" & "\T75" & GetStringInUnit(MyDalle.Bac.h, Enu_TypeVariable.DimensionNDC, 4, 1, True))
            ' The hpg height is added only when the deck has an upper stiffener, in the right-hand
            ' column under h.
            If MyDalle.Bac.HasRaidisseurSup Then
                AddLigneNDC("\T70hpg =" & "\T75" & GetStringInUnit(MyDalle.Bac.Hauteur_Hpg, Enu_TypeVariable.DimensionNDC, 4, 1, True))
            End If

            If MyDalle.Bac.lBacPreperce Then
                AddLigneNDC("\T31" & Bloc("SHEETWHOLES"))
            Else
                AddLigneNDC("\T31" & Bloc("SHEETNOHOLES"))
            End If
            SauteLigne()
            ' The deck figure goes straight to the report through MyNote, and its legend is left
            ' out at the Synthese detail level.
            MyNote.AddLigneInRapport("\IMG STEELSHEET 30 60 20 Cadre")
            If InfoACB.DetailNDC <> Enum_NiveauDetailNDC.Synthese Then
                AddLegendeFigure("55", Bloc("SSFIGURE"))
            End If
        End If

        'Connecteurs
        '===========
        AddTitre(3, Bloc("SLSTUD"), True)
        Select Case MyDalle.Connecteur.Type
            Case Cls_Connecteur.enu_TypeGoujons.ConnecteurHILTI
                AddLigneNDC("\T31" & MyDalle.Connecteur.Etiquette & "\T50" & Bloc("SLHH") & " = " & GetString(MyDalle.Connecteur.Htot, Enu_TypeVariable.Dimension))
                ' For lightweight concrete the two resistances come from PHiltiRd(2) and
                ' PHiltiRd(3) with no P Rd label; otherwise indices 0 and 1 are printed with P Rd1
                ' and P Rd2.
                If MyDalle.Beton.lBetonLeger Then
                    AddLigneNDC("\T50" & Bloc("SLHLRD") & GetString(MyDalle.Connecteur.PHiltiRd(2), Enu_TypeVariable.Force))
                    AddLigneNDC("\T50" & Bloc("SLHTRD") & GetString(MyDalle.Connecteur.PHiltiRd(3), Enu_TypeVariable.Force))
                Else
                    AddLigneNDC("\T50" & Bloc("SLHLRD") & "\T70P\-Rd1\= = " & GetString(MyDalle.Connecteur.PHiltiRd(0), Enu_TypeVariable.Force))
                    AddLigneNDC("\T50" & Bloc("SLHTRD") & "\T70P\-Rd2\= = " & GetString(MyDalle.Connecteur.PHiltiRd(1), Enu_TypeVariable.Force))
                End If


            Case Cls_Connecteur.enu_TypeGoujons.GoujonSoude
                AddLigneNDC("\T31" & MyDalle.Connecteur.Etiquette & "\T50d =" & "\T55" & GetStringInUnit(MyDalle.Connecteur.PhiTige, Enu_TypeVariable.DimensionNDC, 4, 1, True) _
                                        & "\T70h =" & "\T75" & GetStringInUnit(MyDalle.Connecteur.Htot, Enu_TypeVariable.DimensionNDC, 4, 1, True))
                AddLigneNDC("\T50f\-y\= =" & "\T55" & GetString(MyDalle.Connecteur.fy, Enu_TypeVariable.Pression) _
                                                & "\T70f\-u\= =" & "\T75" & GetString(MyDalle.Connecteur.fu, Enu_TypeVariable.Pression))

                ' The check runs only for welded studs in a decked slab, because it needs the deck
                ' height.
                If MyDalle.dType = cls_Dalle.Enu_TypeDalle.DalleAvecBac Then
                    ' h0 is the stud height left above the deck rib, and d is the shank diameter.
                    Dim h0 As Double = MyDalle.Connecteur.Htot - MyDalle.Bac.h
                    Dim d As Double = MyDalle.Connecteur.PhiTige
                    ' The warning appears only in a narrow band just below twice the diameter. For
                    ' example, with d = 0.019 the band is 0.033 < h0 < 0.038; at h0 = 0.038 or
                    ' above, or at 0.033 or below, nothing is printed.
                    If h0 > 2 * d - 0.005 And h0 < 2 * d Then
                        AddLigneNDC("\T31" & BlocNDC("STUDINTOLE1"))
                        AddLigneNDC("\T31" & BlocNDC("STUDINTOLE2"))

                    End If
                End If


        End Select
        AddTitre(3, Bloc("SLARRANG") & "  ", True)
        Dim Typ As String
        Dim lLongitudinal As Boolean
        ' True only for a decked slab whose sheeting spans perpendicular. In that case the stud
        ' pitch is given as a number of ribs (ZonPasStudBac), and otherwise as a spacing
        ' (ZonEspacement).
        lLongitudinal = (MyDalle.dType = Cls_Dalle.Enu_TypeDalle.DalleAvecBac) And (MyDalle.Bac.SensPorteur = Cls_Bac.Enu_SensPorteur.Perpendiculaire)
        ' A single zone is written as one block with no x range. Several zones get numbered
        ' entries with their start and end abscissae.
        If MyDalle.nZones = 1 Then
            AddLigneNDC("\T311 " & Bloc("SLZONE") & " :")
            If MyDalle.ZonNbRows(0) = 1 Then
                If lLongitudinal Then
                    ' A rib pitch of 1 uses the singular rib label without a number; any other
                    ' pitch prints the count followed by the plural label.
                    If MyDalle.ZonPasStudBac(0) = 1 Then
                        AddLigneNDC("\T36" & Bloc("SLZ1RANGEERIB") & " " & Bloc("SLZRIB"))
                    Else
                        AddLigneNDC("\T36" & Bloc("SLZ1RANGEERIB") & " " & MyDalle.ZonPasStudBac(0) & " " & Bloc("SLZRIBS"))
                    End If
                Else
                    AddLigneNDC("\T36" & Bloc("SLZ1RANGEESP") & " " & GetString(MyDalle.ZonEspacement(0), Enu_TypeVariable.Dimension))
                End If
            Else
                If lLongitudinal Then
                    If MyDalle.ZonPasStudBac(0) = 1 Then
                        AddLigneNDC("\T36" & MyDalle.ZonNbRows(0) & " " & Bloc("SLZ2RANGEERIB") & " " & Bloc("SLZRIB"))
                    Else
                        AddLigneNDC("\T36" & MyDalle.ZonNbRows(0) & " " & Bloc("SLZ2RANGEERIB") & " " & MyDalle.ZonPasStudBac(0) & " " & Bloc("SLZRIBS"))
                    End If
                Else
                    AddLigneNDC("\T36" & MyDalle.ZonNbRows(0) & " " & Bloc("SLZ2RANGEESP") & " " & GetString(MyDalle.ZonEspacement(0), Enu_TypeVariable.Dimension))
                End If
            End If 'rangée
            ' The orientation line appears only for HILTI connectors, and an orientation outside
            ' the two cases prints nothing.
            If MyDalle.Connecteur.Type = cls_Connecteur.enu_TypeGoujons.ConnecteurHILTI Then
                Select Case MyDalle.ZonOrientationHilti(0)
                    Case cls_Dalle.Enu_OrientationHilti.Longitudinal
                        AddLigneNDC("\T36" & Bloc("SLZORIENTL"))
                    Case cls_Dalle.Enu_OrientationHilti.Transverse
                        AddLigneNDC("\T36" & Bloc("SLZORIENTT"))
                End Select

            End If

            ' For any other connector type Typ stays Nothing, so the count is printed with no
            ' label after it.
            Select Case MyDalle.Connecteur.Type
                Case cls_Connecteur.enu_TypeGoujons.ConnecteurHILTI
                    Typ = " " & Bloc("SLZBHNUMBER")
                Case cls_Connecteur.enu_TypeGoujons.GoujonSoude
                    Typ = " " & Bloc("SLZBNUMBER")
            End Select
            ' The whole-number stud count for the zone ends the zone block.
            AddLigneNDC("\T36" & CStr(MyDalle.ZoneNBStudEntier(0)) & Typ)


        Else 'nzones>1
            AddLigneNDC("\T31" & CStr(MyDalle.nZones) & " " & Bloc("SLZONES"))
            ' X accumulates the zone lengths to give each zone's start. For example, with lengths
            ' 1.5 and 3.0, zone 1 covers x = 0 to 1.5 and zone 2 covers 1.5 to 4.5.
            Dim X As Double = 0
            For i As Integer = 0 To MyDalle.nZones - 1
                ' The zone number is written without a line break, so the x-range text that
                ' follows lands on the same line.
                AddligneNoRetour("\T36" & Bloc("SLZONENUM") & " " & CStr(i + 1) & " :")
                AddLigneNDC("\T50" & Bloc("SLZONBETWEEN") & " x = " & GetString(X, Enu_TypeVariable.Longueur) & " " & _
                            Bloc("SLZONAND") & " x = " & GetString(X + MyDalle.ZonLongueur(i), Enu_TypeVariable.Longueur) & " (" & _
                            Bloc("SLZONLENGTH") & " = " & GetString(MyDalle.ZonLongueur(i), Enu_TypeVariable.Longueur) & ")")
                If MyDalle.ZonNbRows(i) = 1 Then

                    If lLongitudinal Then
                        If MyDalle.ZonPasStudBac(i) = 1 Then
                            AddLigneNDC("\T50" & Bloc("SLZ1RANGEERIB") & " " & Bloc("SLZRIB"))
                        Else
                            AddLigneNDC("\T50" & Bloc("SLZ1RANGEERIB") & " " & MyDalle.ZonPasStudBac(i) & " " & Bloc("SLZRIBS"))
                        End If
                    Else
                        AddLigneNDC("\T50" & Bloc("SLZ1RANGEESP") & " " & GetString(MyDalle.ZonEspacement(i), Enu_TypeVariable.Dimension))
                    End If

                Else
                    If lLongitudinal Then
                        If MyDalle.ZonPasStudBac(i) = 1 Then
                            AddLigneNDC("\T50" & MyDalle.ZonNbRows(i) & " " & Bloc("SLZ2RANGEERIB") & " " & Bloc("SLZRIB"))
                        Else
                            AddLigneNDC("\T50" & MyDalle.ZonNbRows(i) & " " & Bloc("SLZ2RANGEERIB") & " " & MyDalle.ZonPasStudBac(i) & " " & Bloc("SLZRIBS"))
                        End If
                    Else
                        AddLigneNDC("\T50" & MyDalle.ZonNbRows(i) & " " & Bloc("SLZ2RANGEESP") & " " & GetString(MyDalle.ZonEspacement(i), Enu_TypeVariable.Dimension))
                    End If

                End If 'rangée
                If MyDalle.Connecteur.Type = cls_Connecteur.enu_TypeGoujons.ConnecteurHILTI Then
                    Select Case MyDalle.ZonOrientationHilti(i)
                        Case cls_Dalle.Enu_OrientationHilti.Longitudinal
                            AddLigneNDC("\T50" & Bloc("SLZORIENTL"))
                        Case cls_Dalle.Enu_OrientationHilti.Transverse
                            AddLigneNDC("\T50" & Bloc("SLZORIENTT"))
                    End Select

                End If
                ' In multi-zone output the label carries the zone number (i + 1), unlike the
                ' single-zone label keys.
                Select Case MyDalle.Connecteur.Type
                    Case cls_Connecteur.enu_TypeGoujons.ConnecteurHILTI
                        Typ = " " & Bloc("SLZHNUMBER") & " " & CStr(i + 1)
                    Case cls_Connecteur.enu_TypeGoujons.GoujonSoude
                        Typ = " " & Bloc("SLZNUMBER") & " " & CStr(i + 1)
                End Select
                AddLigneNDC("\T50" & CStr(MyDalle.ZoneNBStudEntier(i)) & Typ)
                ' X is advanced only after the zone is printed, so it holds the start of the next
                ' zone.
                X += MyDalle.ZonLongueur(i)
            Next i
        End If 'nzones
    End Sub
#End Region

#Region "Page 5 : Maintien Latéral"

    ''' <summary>
    ''' Prints either one line for continuous restraint or a table of restrained sections. The first
    ''' row is always x = 0 and the last is always x = PorteeH, both on both flanges, whatever the
    ''' values at the first and last indices of MaintienSection.
    ''' </summary>
    Private Sub EditionMaintienLateral(ByVal MyBeam As Cls_Beam)
        Dim i As Integer

        If MyBeam.MaintienLateral.lContinu Then
            AddTitre(2, Bloc("MLTITLE"))
            AddLigneNDC(TABW2 & Bloc("MLCONTINUOUS"))
        Else
            'vérifie si nécessaire saut de page pour rester dans A4 portrait
            If (MyBeam.MaintienLateral.nbSectMaintenues + 1) * 1.4 + nbLignes > 56 Then
                SautePage()
            End If
            AddTitre(2, Bloc("MLTITLE"))
            AddligneNoRetour(TABW2 & Bloc("MLDISCONTINUOUS") & " :")
            'Sous titre: Maintien discontinu
            AddLigneNDC("\TABLEAU 40")
            'Ligne titre: colonne 2=Distance from the support; colonne 3= Restraints
            InitialiseLigne(3, HLIGNEENTETE)
            AddCellule(5, 0, PositionTexteInCell.Centre, "")
            AddCelluleFond(10, 15, PositionTexteInCell.Centre, "x (" & tabUnitLongueur(indUnitNDCLongueur) & ")")
            AddCelluleFond(20, 15, PositionTexteInCell.Centre, Bloc("MLRESTRAINT"))
            InitialiseLigne(4, HLIGNE)
            AddCelluleFond(5, 15, PositionTexteInCell.Centre, "1")
            ' The first section is fixed at x = 0 instead of being read from xSections.
            AddCellule(10, 15, PositionTexteInCell.Centre, GetStringInUnit(0, Enu_TypeVariable.LongueurNDC, 4, 3, False))
            AddCellule(20, 15, PositionTexteInCell.Centre, Bloc("MLBOTHFL"))
            AddCellule(15, 15, PositionTexteInCell.Centre, Bloc("MLORIG"))
            'Ligne Milieu
            For i = 1 To MyBeam.MaintienLateral.nbSectMaintenues - 2
                InitialiseLigne(3, HLIGNE)
                AddCelluleFond(5, 15, PositionTexteInCell.Centre, CStr(i + 1))
                AddCellule(10, 15, PositionTexteInCell.Centre, GetStringInUnit(MyBeam.MaintienLateral.xSections(i), Enu_TypeVariable.LongueurNDC, 4, 3, False))
                ' A MaintienSection value outside the three cases leaves the restraint cell empty.
                Select Case MyBeam.MaintienLateral.MaintienSection(i)
                    Case Cls_MaintienLateral.Enu_MaintienSection.Both
                        AddCellule(20, 15, PositionTexteInCell.Centre, Bloc("MLBOTHFL"))
                    Case Cls_MaintienLateral.Enu_MaintienSection.Inf
                        AddCellule(20, 15, PositionTexteInCell.Centre, Bloc("MLLOWERF"))
                    Case Cls_MaintienLateral.Enu_MaintienSection.Sup
                        AddCellule(20, 15, PositionTexteInCell.Centre, Bloc("MLUPPERF"))
                End Select
            Next i
            'Ligne de fin
            InitialiseLigne(4, HLIGNE)
            AddCelluleFond(5, 15, PositionTexteInCell.Centre, CStr(MyBeam.MaintienLateral.nbSectMaintenues))
            ' The last row uses the span PorteeH as its abscissa and numbers itself with the
            ' section count.
            AddCellule(10, 15, PositionTexteInCell.Centre, GetStringInUnit(MyBeam.PorteeH, Enu_TypeVariable.LongueurNDC, 4, 3, False))
            AddCellule(20, 15, PositionTexteInCell.Centre, Bloc("MLBOTHFL"))
            AddCellule(15, 15, PositionTexteInCell.Centre, Bloc("MLEND"))
            FinTableau()
        End If 'lcontinu
    End Sub

#End Region

#Region "Page 6 : Définition des chargements"

    ''' <summary>
    ''' Writes the load-case page: the permanent case, then Q1 and Q2, then the construction case
    ''' when there are four cases, and finally a warning if IndicChargement is set afterwards.
    ''' Nothing beyond the title is written when loads are given by tables.
    ''' </summary>
    Private Sub EditionChargements(ByVal MyBeam As Cls_Beam)
        Dim i As Integer
        Dim lAutoPP, lDalle As Boolean
        Dim PoidsPropreAcier As Double
        Dim MasseDalle, MasseBac, DensiteBeton As Double
        Dim MasseSurFacicBase As Double
        ' The curved-beam flag and angle are passed unchanged to every load case.
        Dim lPoutreCourbe As Boolean = (MyBeam.Type = 4)
        Dim dAnglePoutre As Double = MyBeam.AnglePoutreCourbe
        Dim lDallePreserver As Boolean
        Dim IndicChargement As Boolean = False

        SautePage()

        'Edition titre
        AddTitre(2, BlocCharges("TITLE"))

        'détermination du poids Propre (acier), masse dalle et sheet pour PP dalle (auto-pp)
        '-----------------------------------------------------------------------------------
        PoidsPropreAcier = MyBeam.MasseAcierPP()

        'Table Charges
        'est-ce une poutre auto simulée?
        lAutoPP = (MyBeam.Type = 5)

        ' This width is passed to the slab mass methods and on to the permanent case.
        MasseSurFacicBase = MyBeam.LargeurSurfacicLoad

        lDallePreserver = False
        ' Slab and deck masses are filled in only for a Type 5 beam. They are lineic masses times
        ' PorteeH, so totals over the span; otherwise MasseDalle, MasseBac and DensiteBeton stay
        ' at their default of 0.
        If lAutoPP Then
            DensiteBeton = MyBeam.Dalle.Beton.Densite
            MasseDalle = MyBeam.Dalle.GetMasseLineic(MasseSurFacicBase) * MyBeam.PorteeH
            lDallePreserver = MyBeam.Dalle.lAutoPP
            MasseBac = MyBeam.Dalle.GetMasseLineicBac(MasseSurFacicBase) * MyBeam.PorteeH
        End If


        If Not MyBeam.lLoadsByTables Then
            'Permanente
            i = 0
            ' Index 0 is the permanent case and the only one given self-weight, slab mass, deck
            ' mass and the lAutoPP flags.
            EditionInfoChargement(MyBeam.Chargements(i), BlocCharges("PERMANENTL"), False, True, _
                             PoidsPropreAcier, MasseDalle, MasseBac, lAutoPP, lDallePreserver, MasseSurFacicBase, _
                             DensiteBeton, lPoutreCourbe, MyBeam.RayCourbe, dAnglePoutre, IndicChargement)

            'Q1--Q2
            For i = 1 To 2
                EditionInfoChargement(MyBeam.Chargements(i), BlocCharges("LIVELOAD") & " " & CStr(i), True, False, _
                                 0, 0, 0 _
                                  , False, False, 0, 0, _
                                  lPoutreCourbe, MyBeam.RayCourbe, dAnglePoutre, IndicChargement)
            Next i

            'Construction (cas Q4)
            If MyBeam.NombreCasCharge = 4 Then
                i = 3
                EditionInfoChargement(MyBeam.Chargements(i), BlocCharges("CONSTRUCTIONL"), False, False, _
                                      0, 0, 0, _
                                      False, False, 0, 0, _
                                      lPoutreCourbe, MyBeam.RayCourbe, dAnglePoutre, IndicChargement)
            End If

            'Edition des WARNINGS possibles
            '---------------------------------------------------
            If IndicChargement Then
                AddTitre(3, BlocCharges("WARNING"))
                AddLigneNDC("\TW3" & BlocCharges("WMSG"))
            End If
        End If 'lcharges par table
    End Sub

#End Region

End Module
