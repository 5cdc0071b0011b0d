Partial Public Class Cls_Beam


    '===========================================================================================================
    ' SAUVEGARDER LA POUTRE DANS UN FICHIER TXT
    '===========================================================================================================
    Public Sub SaveBeamInFile(ByVal NomFichier As String)
        ' toutes les lignes sont sauvées dans: result
        Dim result As New List(Of String)
        '**************************************************************
        ' bloc du fichier texte
        Dim sBlockCells As String

        ' Format uses the current culture, so 1.5 is written as "1.50000" under a dot-decimal
        ' culture and as "1,50000" under a comma-decimal one; a reader has to parse with the same
        ' culture.
        Dim sFormat As String = "0.00000"
        ' Yes and No are reused through sYesNo for the slab and sheeting flags; other blocks write
        ' their YES or NO literals inline.
        Dim Yes As String = "YES"
        Dim No As String = "NO"

        ' Upper loop index for the load cases, not a count: 3 means cases 0 to 3 are written.
        Dim NbrCases As Integer
        Dim lBeamInBuiltSlab As Boolean
        Dim sYesNo As String

        Dim sLine As String

        ' Evaluated once and reused to gate the slab-opening lines, the slab, sheeting, concrete
        ' and stud blocks, the fourth load case and the composite combination flags; the vibration
        ' block calls EstPoutreMixte again on its own.
        lBeamInBuiltSlab = Me.EstPoutreMixte

        '**************************************************************
        ' IDENTIFICATION DU FICHIER
        result.Add("ACB+ software - Version " & VersionACB.Titre)
        ' Separator and blank line sit between the version title and the first block.
        result.Add("-----------------------------------------------------------------------")
        result.Add("")

        '**************************************************************
        ' BEGIN of the SAVE ROUTINE
        '**************************************************************
        ' bloc general identification
        result.Add("BLOCK IDENTIFICATION")

        ' Blocks are written in a fixed order, starting here, and each block ends with a blank
        ' line; a reader that walks the blocks in order depends on that sequence.
        result.Add("   User      = " & Utilisateur)
        result.Add("   Company   = " & Societe)
        result.Add("   Projet    = " & Projet)
        result.Add("   BeamID    = " & BeamID)
        result.Add("   Comment   = " & Commentaire)

        result.Add("")
        'FIN DU BLOCK IDENT
        '**************************************************************


        '**************************************************************
        'BLOCK GENERAL PARAMETERS
        result.Add("BLOCK GENERAL PARAMETERS")

        ' type de beam
        result.Add("   Type      = " & Type.ToString)

        ' cutting method
        Select Case Me.Decoupe
            ' No Case Else, so a cutting value other than these three writes no Cutting line at
            ' all.
            Case Enu_TypeDecoupe.PoutrelleACB
                result.Add("   Cutting   = ACB")
            Case Enu_TypeDecoupe.SmartBeam
                result.Add("   Cutting   = SmartBeam")
            Case Enu_TypeDecoupe.IsolatedWebOpening
                result.Add("   Cutting   = LWO")
        End Select

        ' type de la base (ancienne - nouvelle) new
        If Me.lNewBase Then
            ' The same lNewBase flag later picks NEWTOPSTEEL and NEWBOTSTEEL or TOPSTEEL and
            ' BOTSTEEL as the steel block names, so the Base line and the steel block names always
            ' agree.
            result.Add("   Base      = New")
        Else
            result.Add("   Base      = Old")
        End If

        ' length
        result.Add("   Length    = " & Format(Me.PorteeH, sFormat))

        ' diameter
        result.Add("   Diameter  = " & Format(Me.Diametre, sFormat))

        ' spacing
        result.Add("   Spacing   = " & Format(Me.Espacement, sFormat))

        ' radius
        result.Add("   Radius    = " & Format(Me.RayCourbe, sFormat))

        ' supports
        Select Case Me.Support
            ' Only the two support kinds shown write a Supports line; any other value leaves the
            ' line out.
            Case Enu_Supports.BiAppuyee
                result.Add("   Supports  = DOUBLE")

            Case Enu_Supports.Console
                result.Add("   Supports  = CANTILEVER")

        End Select

        ' Height
        result.Add("   LeftH     = " & Format(HauteurOri, sFormat))
        ' Left and right values come from the Ori and Ext fields of each height pair, for overall
        ' height and for the bottom and top members.
        result.Add("   RightH    = " & Format(HauteurExt, sFormat))

        result.Add("   BotLeftH  = " & Format(HMembInfOri, sFormat))
        result.Add("   BotRightH = " & Format(HMembInfExt, sFormat))

        result.Add("   TopLeftH  = " & Format(HMembSupOri, sFormat))
        result.Add("   TopRightH = " & Format(HMembSupExt, sFormat))

        ' ConfigHV is written only for the three listed configurations.
        Select Case Me.ConfigurationHV
            Case Enu_ConfigurationHVariable.AxeNeutreHorinzontal
                result.Add("   ConfigHV  = NeutralAxis")
            Case Enu_ConfigurationHVariable.SemelleInfHorizontale
                result.Add("   ConfigHV  = LowerFlange")
            Case Enu_ConfigurationHVariable.SemelleSupHorizontale
                result.Add("   ConfigHV  = UpperFlange")
        End Select

        result.Add("")
        'FIN DU BLOCK GENERAL PARAMETERS
        '**************************************************************


        '**************************************************************
        ' BLOCK IMPLANTATION
        result.Add("BLOCK IMPLANTATION")

        ' The implantation type depends only on lEdgeBeam; the two widths follow whichever type is
        ' written.
        If Me.lEdgeBeam Then
            result.Add("   Type      = EDGE BEAM")
        Else
            result.Add("   Type      = INTERMEDIATE BEAM")
        End If

        ' Example: sLDispo = {3, 3.5} writes "L1DI = 3.00000" and "L2DI = 3.50000" under a
        ' dot-decimal culture.
        result.Add("   L1DI      = " & Format(Me.sLDispo(0), sFormat))
        result.Add("   L2DI      = " & Format(Me.sLDispo(1), sFormat))
        'signale s'il y a une trémie ou non
        If lBeamInBuiltSlab Then
            ' The SlabOpen line appears only for a composite beam; L1MAX and L2MAX appear only
            ' when the slab also has an opening, and they read sLMax indices 0 and 1.
            If Dalle.lTremie Then
                result.Add("   SlabOpen  = YES")
                result.Add("   L1MAX     = " & Format(Dalle.sLMax(0), sFormat))
                result.Add("   L2MAX     = " & Format(Dalle.sLMax(1), sFormat))
            Else
                result.Add("   SlabOpen  = NO")
            End If
        End If

        result.Add("")
        ' FIN DU BLOCK IMPLANTATION
        '**************************************************************

        '**************************************************************
        ' BLOCK CUTTING
        result.Add("BLOCK CUTTING")

        ' Isolated web opening cutting writes no EndPosts line, even though DefEndMontant still
        ' holds a value.
        If Decoupe <> Enu_TypeDecoupe.IsolatedWebOpening Then
            Select Case Me.DefEndMontant
                Case Enu_MontantExtremites.MontantsEgaux
                    result.Add("   EndPosts  = Symetric")
                Case Enu_MontantExtremites.MontantOrigineImpose
                    result.Add("   EndPosts  = Left")
                Case Enu_MontantExtremites.MontantExtremiteImpose
                    result.Add("   EndPosts  = Right")
            End Select
        End If

        ' Data spécifiques pour poutre a ouverture isolée et pour les poutrelles
        Select Case Me.Decoupe
            ' Every cutting kind writes Height, Diameter, Spacing and CellNumb here, although the
            ' general block has already written Diameter and Spacing.
            Case Enu_TypeDecoupe.IsolatedWebOpening
                result.Add("   Height    = " & Format(Me.HauteurOri, sFormat))

                result.Add("   Diameter  = " & Format(Me.Diametre, sFormat))
                result.Add("   Spacing   = " & Format(Me.Espacement, sFormat))

                ' le nombre d'ouvertures
                result.Add("   CellNumb  = " & Format(Me.Ouvertures.Count, "0"))

            ' SmartBeam and PoutrelleACB cuts also record the bottom chord height and the position
            ' of the first opening.
            Case Enu_TypeDecoupe.SmartBeam, Enu_TypeDecoupe.PoutrelleACB
                result.Add("   Height    = " & Format(Me.HauteurOri, sFormat))

                result.Add("   BotChord  = " & Format(Me.HMembInfOri, sFormat))

                result.Add("   Diameter  = " & Format(Me.Diametre, sFormat))
                result.Add("   Spacing   = " & Format(Me.Espacement, sFormat))

                ' le nombre d'ouvertures et pour la première son abscisse 
                result.Add("   CellNumb  = " & Format(Me.Ouvertures.Count, "0"))
                ' With no openings the xCellN1 line is left out, so key 0 is never looked up on an
                ' empty dictionary.
                If (Me.Ouvertures.Count > 0) Then
                    ' Ouvertures(0) is the entry with key 0, not necessarily the first one added.
                    result.Add("   xCellN1   = " & Format(Ouvertures(0).xPos, sFormat))
                End If
        End Select

        result.Add("")
        ' FIN BLOCK CUTTING
        '**************************************************************

        '**************************************************************
        ' BLOCK CELLS

        ' le cadre
        result.Add("BLOCK CELLS")
        ' The ring line is always written, even when no cell is ring-stiffened.
        result.Add("   Ring      = " & Format(Me.RingWidth, sFormat) & " x " & Format(Me.RingEp, sFormat))
        ' RingNuance is written as held, with no formatting.
        result.Add("   Sring     = " & RingNuance)

        ' Looks up each key from 0 up; a gap in the keys raises KeyNotFoundException and stops the
        ' save before anything is written to disk.
        For kI = 0 To Ouvertures.Count - 1
            ' sLine is the per-cell prefix, for example "   Cell no 2 = ", and every extra line
            ' for that cell starts with it again.
            sLine = "   Cell no " & kI & " = "
            sBlockCells = sLine
            Dim bSave As Boolean = True
            With Ouvertures(kI)
                Select Case .Shape
                    Case Cls_Ouverture.Enu_Shape.OUVERTURECIRCULAIRE
                        Select Case .Remplissage
                            Case Cls_Ouverture.Enu_Remplissage.CELLULEOUVERTE
                                sBlockCells += "Normal"
                            Case Cls_Ouverture.Enu_Remplissage.CELLULEFERMEE
                                sBlockCells += "Filled"
                            Case Cls_Ouverture.Enu_Remplissage.CELLULERAIDIE
                                ' "Ring  " is padded to six characters so it lines up with
                                ' "Normal" and "Filled".
                                sBlockCells += "Ring  "
                        End Select
                        ' Example for an open circular cell: "   Cell no 0 = Normal = X =
                        ' 250.00000 = Y = 0.00000 = Phi = 400.00000" under a dot-decimal culture.
                        sBlockCells += " = X = " & Format(.xPos, sFormat) & " = Y = " & Format(.yPos, sFormat) & " = Phi = " & Format(.Diametre, sFormat)

                    Case Cls_Ouverture.Enu_Shape.OUVERTUREOBLONGUE
                        ' Elongated shapes write only a label, with no position or size.
                        sBlockCells += "Elongated RHS"

                    Case Cls_Ouverture.Enu_Shape.OUVERTUREOBLONGUEAGAUCHE
                        sBlockCells += "Elongated LHS"

                    Case Cls_Ouverture.Enu_Shape.OUVERTURERECTANGULAIRE
                        ' Rectangular cells write position, width and height on one line, and then
                        ' get the four stiffener lines below.
                        sBlockCells += "Rectangular" & " = X = " & Format(.xPos, sFormat) & " = Y = " & Format(.yPos, sFormat) & " = L = " & Format(.Largeur, sFormat) & " = H = " & Format(.Hauteur, sFormat)
                End Select

                ' The cell line is written once per cell, before any stiffener lines for that
                ' cell.
                If bSave = True Then
                    result.Add(sBlockCells)
                End If

                'Les autres lignes seulement pour une cellule isolée
                If .Shape = Cls_Ouverture.Enu_Shape.OUVERTURERECTANGULAIRE Then
                    'Lignes de stiffeners pour une cellule isolée
                    Select Case .RaidissageLongi
                        Case Cls_Ouverture.Enu_RaidissageLongi.DoubleSided
                            ' Each stiffener line reuses the cell prefix, giving for example "
                            ' Cell no 1 = Longitudinal stiffening double".
                            sBlockCells = sLine & "Longitudinal stiffening double"
                        Case Cls_Ouverture.Enu_RaidissageLongi.NonRaidie
                            sBlockCells = sLine & "Longitudinal stiffening NO"
                        Case Cls_Ouverture.Enu_RaidissageLongi.SingleSided
                            sBlockCells = sLine & "Longitudinal stiffening single"

                    End Select
                    result.Add(sBlockCells)

                    'Lignes de raidisseurs verticaux pour cellule isolée
                    If .lRaidissageVertical Then
                        ' The transverse stiffening flag is saved as a separate YES or NO line.
                        sBlockCells = sLine & "Transverse stiffening YES"
                    Else
                        sBlockCells = sLine & "Transverse stiffening NO"
                    End If
                    result.Add(sBlockCells)

                    ' ajouter les informations des raidisseurs
                    sBlockCells = sLine & "STIFF b = " & Format(.Raidisseur.bSl, sFormat) & " t = " & Format(.Raidisseur.tSl, sFormat) & " av = " & Format(.Raidisseur.aVs, sFormat)
                    ' Stiffener sizes bSl, tSl and aVs are written whatever the two stiffening
                    ' flags say.
                    result.Add(sBlockCells)

                    ' ajouter les informations concernant les raidisseurs
                    If .Raidisseur.lDefault Then
                        ' lDefault is written as a fourth line, so a rectangular cell always takes
                        ' exactly four lines after its main line.
                        result.Add(sLine & "DEFAULT STIFF")
                    Else
                        result.Add(sLine & "DEFAULT NO")
                    End If

                End If

            End With
        Next kI
        result.Add("")
        ' FIN BLOCK CELL
        '**************************************************************

        '**************************************************************
        ' BLOCK SLAB
        If lBeamInBuiltSlab Then
            ' The whole slab group (slab, sheeting, concrete, studs) appears only for a composite
            ' beam; a steel-only file goes straight from cells to the cross-sections.
            result.Add("BLOCK SLAB PARAMETERS")

            ' le type de la dalle
            Select Case Dalle.dType
                ' Slab types other than these two write no Type line.
                Case cls_Dalle.Enu_TypeDalle.DalleAvecBac
                    result.Add("   Type      = Sheet")
                Case cls_Dalle.Enu_TypeDalle.DallePleine
                    result.Add("   Type      = NoSheet")
            End Select
            ' ep de la dalle
            result.Add("   Depth     = " & Format(Me.Dalle.Epaisseur, sFormat))

            'precast signale s'il y a une prédalle ou non
            If Dalle.lPreDalle Then
                ' Precast is written as YES or NO, and PreDepth is written even when there is no
                ' precast slab.
                sYesNo = Yes
            Else
                sYesNo = No
            End If
            result.Add("   Precast   = " & sYesNo)
            ' ep de la prédalle
            result.Add("   PreDepth  = " & Format(Me.Dalle.EpPreDalle, sFormat))

            ' etaiement signale s'il y a un étaiement ou non
            If Dalle.lEtaiement Then
                ' Propping follows the lEtaiement flag, using the same YES or NO strings as
                ' Precast.
                sYesNo = Yes
            Else
                sYesNo = No
            End If
            result.Add("   Propping  = " & sYesNo)

            ' auto pp signale s'il y a une charge auto ou non
            If Me.Dalle.lAutoPP Then
                sYesNo = Yes
            Else
                sYesNo = No
            End If
            ' The flag and the equivalent load share one line, for example "   DeadLoad  = YES
            ' 2.50000".
            result.Add("   DeadLoad  = " & sYesNo & " " & Format(Dalle.EquivalentQ, sFormat))
            ' le nombre de zones sur la longueur de la dalle
            result.Add("   NZones    = " & Format(Me.Dalle.nZones, "0"))

            ' One line per zone; with nZones at zero only the NZones line is written, and each
            ' zone array must hold nZones entries.
            For ii = 0 To Dalle.nZones - 1
                Select Case Dalle.ZonOrientationHilti(ii)
                    Case cls_Dalle.Enu_OrientationHilti.Longitudinal
                        sBlockCells = " HLongi"
                    Case cls_Dalle.Enu_OrientationHilti.Transverse
                        sBlockCells = " HTrans"
                End Select

                ' Row and Step use the "0" format, so any fraction is rounded to a whole number;
                ' example: "   Zone 0    = Row 1 Length 3.00000 Spacing 0.15000 Step 1 HLongi".
                result.Add("   Zone " & ii & "    = Row " & Format(Dalle.ZonNbRows(ii), "0") & " Length " & Format(Dalle.ZonLongueur(ii), sFormat) & " Spacing " & Format(Dalle.ZonEspacement(ii), sFormat) & " Step " & Format(Dalle.ZonPasStudBac(ii), "0") & sBlockCells)

            Next

            ' la limite elastique de l'acier travail de la dalle
            result.Add("   RebarY    = " & Format(Me.Dalle.RebarFy, sFormat))


            'Parametres du bac dans le cas d'une dalle avec bac

            If Dalle.dType = cls_Dalle.Enu_TypeDalle.DalleAvecBac Then
                ' The sheeting block is written only for slabs with steel sheeting, after a
                ' separator line made of three spaces.
                result.Add("   ")
                'titre du block
                result.Add("BLOCK STEEL SHEETING PARAMETERS")
                ' le sens de portage de la dalle
                result.Add("   Direction = " & Dalle.Bac.SensPorteur.ToString)
                Dim sLabel As String
                ' A sheet from the database keeps its label; any other sheet is labelled CUSTOM,
                ' and the DataBase line repeats the same lBase flag.
                If Dalle.Bac.lBase Then sLabel = Dalle.Bac.Etiquette Else sLabel = "CUSTOM"
                result.Add("   Label     = " & sLabel)
                If Dalle.Bac.lBase Then
                    sYesNo = Yes
                Else
                    sYesNo = No
                End If
                result.Add("   DataBase  = " & sYesNo)
                ' The sheet geometry and fy are written for database and custom sheets alike.
                result.Add("   b1        = " & Format(Dalle.Bac.b1, sFormat))
                result.Add("   b2        = " & Format(Dalle.Bac.b2, sFormat))
                result.Add("   e         = " & Format(Dalle.Bac.e, sFormat))
                result.Add("   h         = " & Format(Dalle.Bac.h, sFormat))
                result.Add("   hrs       = " & Format(Dalle.Bac.hrs, sFormat))
                result.Add("   fy        = " & Format(Dalle.Bac.fy, sFormat))

                ' bac perce
                If Dalle.Bac.lBacPreperce Then
                    sYesNo = Yes
                Else
                    sYesNo = No
                End If
                ' Holes records whether the sheet is pre-punched; it is written from lBacPreperce
                ' as YES or NO.
                result.Add("   Holes     = " & sYesNo)

                'tole continue sur appui s'il y a une tôle continue ou non
                If Dalle.Bac.lBacContinuSurApp Then
                    sYesNo = Yes
                Else
                    sYesNo = No
                End If
                ' "Continuous=" has no space before "=", unlike the other labels in this block.
                result.Add("   Continuous= " & sYesNo)

            End If

            result.Add("   ")
            ' titre du block
            result.Add("BLOCK CONCRETE PARAMETERS")
            ' la classe du béton
            result.Add("   Class     = " & Dalle.Beton.Classe)
            ' masse vol. beton appliquée ou la valeur personnalisée
            result.Add("   Density   = " & Format(Dalle.Beton.Densite, sFormat))

            ' le retrait du béton 
            result.Add("   Shrink.   = " & Format(Dalle.Beton.Retrait, sFormat))
            'Béton léger 

            If Dalle.Beton.lBetonLeger Then
                ' Written as "Yes" or "No" in mixed case, unlike the upper-case YES and NO used
                ' elsewhere in the slab blocks.
                result.Add("   Light     = Yes")
            Else
                result.Add("   Light     = No")
            End If

            result.Add("   ")

            ' titre du block
            result.Add("BLOCK STUD PARAMETERS")
            ' type du connecteur HILTI ou goujon soudé
            Select Case Dalle.Connecteur.Type
                ' Only these two connector kinds set a Type word; both come from
                ' Dalle.Connecteur.Type.
                Case Cls_Connecteur.enu_TypeGoujons.ConnecteurHILTI
                    sBlockCells = "HILTI"
                Case Cls_Connecteur.enu_TypeGoujons.GoujonSoude
                    sBlockCells = "STUD"
            End Select
            result.Add("   Type      = " & sBlockCells)
            ' Nom du connecteur
            result.Add("   Label     = " & Me.Dalle.Connecteur.Etiquette)

            result.Add("   ")
        End If
        ' BLOCK SLAB
        '**************************************************************

        '**************************************************************
        ' BLOCK CROSS SECTION

        ' Les sections en fib et en littéral
        SectionSup.SaveSectionInLines(result, "TOPCROSS-SECTION", False)
        ' Only the lower section receives lSymetric; the upper section is always saved with False.
        SectionInf.SaveSectionInLines(result, "BOTCROSS-SECTION", Me.lSymetric)

        'les aciers en fib et en littéral
        If Me.lNewBase Then
            ' New-base and old-base steel grades are held in different members (AcierNew or
            ' Acier), and only the set chosen by lNewBase is saved.
            SectionSup.AcierNew.SaveInLines(result, "NEWTOPSTEEL")
            SectionInf.AcierNew.SaveInLines(result, "NEWBOTSTEEL")
        Else
            SectionSup.Acier.SaveInLines(result, "TOPSTEEL")
            SectionInf.Acier.SaveInLines(result, "BOTSTEEL")
        End If

        ' maintiens latéraux en fib et en littéral
        MaintienLateral.SaveInLines(result, "LATERAL RESTRAINTS")

        ' les chargements
        If lBeamInBuiltSlab Then
            ' A composite beam saves one more load case (index 3) than a steel-only beam.
            NbrCases = 3
        Else
            NbrCases = 2
        End If

        For i = 0 To NbrCases
            ' The second argument is False only for the first load case and True for every later
            ' one.
            Chargements(i).SaveInLines(result, (i <> 0), "LOADCASE")
        Next

        result.Add("BLOCK GAMMA FACTORS")
        ' bloc des facteurs gamma
        If Me.Gamma.lDiffGammaV Then
            ' SepGammaV records lDiffGammaV and also decides whether V2Gamma is written further
            ' down.
            result.Add("   SepGammaV = Yes")
        Else
            result.Add("   SepGammaV = No")
        End If

        result.Add("   GSupGamma = " & Format(Gamma.GammaGSup, sFormat))
        result.Add("   GInfGamma = " & Format(Gamma.GammaGInf, sFormat))
        result.Add("   QGamma    = " & Format(Gamma.GammaQ, sFormat))
        result.Add("   M0Gamma   = " & Format(Gamma.GammaM0, sFormat))
        result.Add("   M1Gamma   = " & Format(Gamma.GammaM1, sFormat))
        result.Add("   M2Gamma   = " & Format(Gamma.GammaM2, sFormat))
        result.Add("   CGamma    = " & Format(Gamma.GammaC, sFormat))
        result.Add("   VGamma    = " & Format(Gamma.GammaV, sFormat))
        result.Add("   SGamma    = " & Format(Gamma.GammaS, sFormat))
        result.Add("   PGamma    = " & Format(Gamma.GammaP, sFormat))

        ' V2Gamma is written when separate shear factors are set or when lTableACB is true, so its
        ' presence can vary between files.
        If Gamma.lDiffGammaV Or lTableACB Then
            result.Add("   V2Gamma   = " & Format(Gamma.GammaV2, sFormat))
        End If

        ' The three fire factors always follow the normal ones, whatever the combination flags.
        result.Add("   FireGamma = " & Format(Gamma.GammaMFeu, sFormat))
        result.Add("   CFireGamm = " & Format(Gamma.GammaCFeu, sFormat))
        result.Add("   VFireGamm = " & Format(Gamma.GammaVFeu, sFormat))
        result.Add("")

        result.Add("BLOCK COMBINATIONS")

        'COMBI U
        For j = 0 To 5
            ' Writes one flag line per rule, for example "   U0ULS     = YES", for ULS rules 0 to
            ' 5.
            If lCombELURules(j) = True Then
                result.Add("   U" & j & "ULS     = YES")
            Else
                result.Add("   U" & j & "ULS     = NO")
            End If
        Next
        ' Only ULS rules 4 and 5 carry coefficients, three each, with two spaces before the third
        ' value.
        result.Add("   U4Coeff   = " & Format(CoefCombELU(4)(0), sFormat) & " " & Format(CoefCombELU(4)(1), sFormat) & "  " & Format(CoefCombELU(4)(2), sFormat))
        result.Add("   U5Coeff   = " & Format(CoefCombELU(5)(0), sFormat) & " " & Format(CoefCombELU(5)(1), sFormat) & "  " & Format(CoefCombELU(5)(2), sFormat))

        'COMBI S
        For j = 0 To 5
            ' SLS flags follow the same pattern as the ULS flags, over indices 0 to 5.
            If lCombELSRules(j) = True Then
                result.Add("   S" & j & "SLS     = YES")
            Else
                result.Add("   S" & j & "SLS     = NO")
            End If
        Next
        ' SLS rules 4 and 5 carry three coefficients each, laid out as for ULS.
        result.Add("   S4Coeff   = " & Format(CoefCombELS(4)(0), sFormat) & " " & Format(CoefCombELS(4)(1), sFormat) & "  " & Format(CoefCombELS(4)(2), sFormat))
        result.Add("   S5Coeff   = " & Format(CoefCombELS(5)(0), sFormat) & " " & Format(CoefCombELS(5)(1), sFormat) & "  " & Format(CoefCombELS(5)(2), sFormat))

        'COMBI FEU
        For j = 0 To 4
            ' Fire uses five rules (0 to 4), and its coefficient lines belong to rules 3 and 4.
            If lCombFeuRules(j) = True Then
                result.Add("   F" & j & "Fire    = YES")
            Else
                result.Add("   F" & j & "Fire    = NO")
            End If
        Next
        result.Add("   F3Coeff   = " & Format(CoefCombFeu(3)(0), sFormat) & " " & Format(CoefCombFeu(3)(1), sFormat) & "  " & Format(CoefCombFeu(3)(2), sFormat))
        result.Add("   F4Coeff   = " & Format(CoefCombFeu(4)(0), sFormat) & " " & Format(CoefCombFeu(4)(1), sFormat) & "  " & Format(CoefCombFeu(4)(2), sFormat))

        'COMBI COMP ULS
        If lBeamInBuiltSlab Then
            ' Composite ULS flags C0ULS and C1ULS appear only for a composite beam.
            For j = 0 To 1
                If lCombELCURules(j) = True Then
                    result.Add("   C" & j & "ULS     = YES")
                Else
                    result.Add("   C" & j & "ULS     = NO")
                End If
            Next
        End If


        ' C1Coeff is written for every beam, so CoefCombELCU(1) must hold at least five values;
        ' position 4 is written before position 3.
        result.Add("   C1Coeff   = " & Format(CoefCombELCU(1)(4), sFormat) & " " & Format(CoefCombELCU(1)(3), sFormat))


        'COMBI COMP SLS
        If lBeamInBuiltSlab Then
            ' Composite SLS flags C0SLS and C1SLS are likewise written only for a composite beam.
            For j = 0 To 1
                If lCombELCSRules(j) = True Then
                    result.Add("   C" & j & "SLS     = YES")
                Else
                    result.Add("   C" & j & "SLS     = NO")
                End If
            Next
        End If
        ' C2Coeff comes from CoefCombELCS element 1, not element 2, and also writes position 4
        ' before position 3, for every beam.
        result.Add("   C2Coeff   = " & Format(CoefCombELCS(1)(4), sFormat) & " " & Format(CoefCombELCS(1)(3), sFormat))


        '**************************************************************
        ' BLOCK HIVOSS
        result.Add("BLOCK HIVOSS")

        'Apply la méthode
        If HivossParam.lApplyMethod Then
            ' The HIVOSS vibration settings are written for every beam, composite or not.
            result.Add("   APPLY       = YES")
        Else
            result.Add("   APPLY       = NO")
        End If
        'Dalle suspendue
        If HivossParam.lCeiling Then
            ' CEILING follows lCeiling and is written whether or not the method is applied.
            result.Add("   CEILING     = YES")
        Else
            result.Add("   CEILING     = NO")
        End If
        'Chape
        If HivossParam.lSwimScreed Then
            ' SCREED follows lSwimScreed, written the same way as CEILING.
            result.Add("   SCREED      = YES")
        Else
            result.Add("   SCREED      = NO")
        End If
        'Indice combiQ
        result.Add("   ICMASS      = " & Format(HivossParam.IndCombiQ, "0"))
        'Indice charge Q
        result.Add("   IQLOAD      = " & Format(HivossParam.IndChargeQ, "0"))
        'Indice type d'ameublement
        result.Add("   IFURNITURE  = " & Format(HivossParam.FurnitureType, "0"))
        'Amortissement
        result.Add("   DAMPD2      = " & Format(HivossParam.Amortissement(2), "0"))
        'Usage
        result.Add("   USAGE       = " & Format(HivossParam.IndUsage, "0"))
        'Verif freq
        If Me.EstPoutreMixte Then
            ' FREQD is written only for a composite beam.
            If HivossParam.lFreqDalle Then
                result.Add("   FREQD       = YES")
            Else
                result.Add("   FREQD       = NO")
            End If
        End If

        'Lignes sur les options
        If InfoACB.lExpert Then
            ' BLOCK OPTIONS is written only in expert mode, so a file from a normal session has no
            ' options block.
            result.Add("BLOCK OPTIONS")
            Select Case OptionsLogiciel.ShearOpenDeflectionMethod
                Case Enu_ShearOpenDeflectionMethod.Actual
                    result.Add("   ShOpenDef = Actual")
                Case Enu_ShearOpenDeflectionMethod.NotConsidered
                    result.Add("   ShOpenDef = Ignored")
                Case Enu_ShearOpenDeflectionMethod.Simplified
                    ' ShearOpenDefSimple is concatenated with default string conversion, not with
                    ' sFormat.
                    result.Add("   ShOpenDef = Simplified a/ " & OptionsLogiciel.ShearOpenDefSimple)
            End Select
            ' The uniform moment factor uses the five-decimal format.
            result.Add("   UnifMmFct = " & Format(OptionsLogiciel.UniformMomentFactor, sFormat))
            ' Records whether the chord buckling check is always run in full for isolated web
            ' openings.
            If OptionsLogiciel.lLWOfullcheckChordBuckling Then result.Add("   AlwaysChB = Yes") Else result.Add("   AlwaysChB = No")
        End If

        '**************************************************************
        ' ECRITURE SUR LE DISQUE DU FICHIER
        EcrireFile(NomFichier, result)

        ' maj des variables d'état
        Me.DonneesSauvees = True
        ' The saved state is updated only after EcrireFile returns; if writing fails,
        ' DonneesSauvees and FileName keep their earlier values.
        Me.FileName = NomFichier

        ' position du répertoire de travail
        MyConst.REPTRAVAIL = Repertoire(NomFichier)
        DonneesSauvees = True

    End Sub

End Class
