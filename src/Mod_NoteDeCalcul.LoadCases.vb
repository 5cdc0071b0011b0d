Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic

Partial Module Mod_NoteDeCalcul

#Region "Constantes"

#End Region

#Region "Variables"
    ' variables d'unites (moments, forces distribuees)
    ' dictionnaires de contenu des textes

    ' autre variables
#End Region

#Region "Edition des informations sur les chargements"
    ''' <summary>
    ''' Writes one load case in a fixed order: title with optional psi0, self-weight breakdown, end
    ''' forces, surface load, point-load table, distributed-load table, then support reactions. It
    ''' returns at once when the case is not defined. lWarning is only ever set to True here, when
    ''' point loads exist, so the caller can keep it across several cases. Every geometry value is
    ''' read from tabPoutres(iPoutreEnCours), so the current beam index must be set before the call.
    ''' </summary>
    Private Sub EditionInfoChargement(ByRef MyCharge As Cls_Chargement, ByVal TitreLangue As String, _
    ByVal lPsi As Boolean, ByVal lPermanent As Boolean, ByVal MasseAcier As Double, ByVal MasseDalle As Double, _
    ByVal MasseBac As Double, ByVal lMixte As Boolean, ByVal lAutoPPDalle As Boolean, ByVal dSlab As Double, _
    ByVal RhoConcrete As Double, ByVal lCourbe As Boolean, ByVal RCourbure As Double, _
    ByVal AnglePoutreCourbe As Double, ByRef lWarning As Boolean)
        'RETOUR DES DONNEES DES CHARGEMENTS DU DOSSIER

        Dim i As Integer, ii As Integer, id As Integer, iVertical As Integer
        Dim j As Double, k As Double, Landa As Double
        Dim Lmid As Double, xCharge As Double, SurfaceCharge As Double, LargeurCharge As Double
        Dim ForceVertW As Double
        Dim ACavity As String
        Dim tt As String
        Dim lNOQ As Boolean

        Dim lDeck As Boolean

        ' verification de l'existence du chargement
        lNOQ = Not MyCharge.IsDefined

        ' calcul de l'existence du bac (est-ce significatif par raport à l'unité de masse)
        lDeck = lMixte And MasseBac > 0.01

        If lNOQ Then Exit Sub

        Dim XX() As Double

        Dim lTextNormal As String

        ' titre du chargement
        Dim TitreCharge As String
        ' A user-given title takes precedence; otherwise the caller's language-dependent title is
        ' used.
        If MyCharge.lTitreUser Then
            TitreCharge = MyCharge.Titre
        Else
            TitreCharge = TitreLangue
        End If

        '   psi0
        If lPsi Then
            ' Both branches write the same title; only the psi0 line and the blank line after it
            ' depend on lPsi.
            AddTitre(3, TitreCharge & " (" & MyCharge.Symbole & ")")
            AddLigneNDC(DTAB02 & BlocCharges.Item("PSI0") & " \T50\Sy\s\-0\= = " & _
            VB.Format(MyCharge.Psi0, "0.00"))
            SauteLigne()
        Else
            AddTitre(3, TitreCharge & " (" & MyCharge.Symbole & ")")
        End If

        ' Poids propre
        If lPermanent Then
            tt = "\T60"

            ' For permanent cases the self-weight is DistributedLoads(0).ForceQ1, so index 0 is
            ' reserved for it and is left out of the distributed-load table below.
            AddLigneNDC("\TW3" & BlocCharges.Item("DEADLOAD") & " :" & DTAB02 & _
                        VB.Format(MyCharge.DistributedLoads.Item(0).ForceQ1 / kLineic, fmtUnitForces(indUnitForces)) & _
                        " " & UnitLineic)

            AddLigneNDC("\TW3" & BlocCharges.Item("ARISING") & " :" & DTAB02 & BlocCharges.Item("MSTEEL") & _
                        " :" & tt & VB.Format(MasseAcier, "0.") & " kg")
            ' The slab width, density and mass lines are written only for mixed beams whose slab
            ' weight is computed automatically.
            If lMixte And lAutoPPDalle Then

                AddLigneNDC(DTAB02 & BlocCharges.Item("WSLAB") & " :" & tt & _
                            GetString(dSlab, Enu_TypeVariable.Longueur))

                AddLigneNDC(DTAB02 & BlocCharges.Item("CRHO") & " :" & tt & _
                            VB.Format(RhoConcrete, "0.") & " kg/m\+3\=")

                AddLigneNDC(DTAB02 & BlocCharges.Item("MSLAB") & " :" & tt & _
                            VB.Format(MasseDalle, "0.") & " kg")

                ' lDeck treats a deck mass of 0.01 or less as no deck, so its line is dropped.
                If lDeck Then
                    AddLigneNDC(DTAB02 & BlocCharges.Item("MDECK") & " :" & tt & _
                                VB.Format(MasseBac, "0.") & " kg")
                End If

                ' The total always adds MasseBac, even when the deck line was hidden: steel 500,
                ' slab 2000 and deck 0.005 print as "2500 kg".
                AddLigneNDC(DTAB02 & BlocCharges.Item("MTOTAL") & " :" & tt & _
                            VB.Format(MasseDalle + MasseAcier + MasseBac, "0.") & " kg")

                SauteLigne()
            End If
        End If

        ' chargements aux about
        '------------------------
        If MyCharge.EndNormal <> 0 Then

            ' On curved beams the end normal force is printed without a location; on straight
            ' beams the text for EndNLocation is appended after the force.
            If lCourbe Then
                lTextNormal = "\TW3" & BlocCharges.Item("NORMALSLIDEND") & " :" & _
                              DTAB02 & "N\-End\= = " & _
                              GetStringInUnit(MyCharge.EndNormal, Enu_TypeVariable.Force, 4, 3, True)

            Else
                Select Case MyCharge.EndNLocation
                    Case Cls_Chargement.Enu_EndForce.UpperFlange : ACavity = BlocCharges.Item("UPPERF")
                    Case Cls_Chargement.Enu_EndForce.BeamAxis : ACavity = BlocCharges.Item("BEAMAXIS")
                    Case Cls_Chargement.Enu_EndForce.LowerFlange : ACavity = BlocCharges.Item("LOWERF")
                End Select

                lTextNormal = "\TW3" & BlocCharges.Item("NORMALEND") & " :" & _
                              DTAB02 & "N\-End\= = " & _
                              GetString(MyCharge.EndNormal, Enu_TypeVariable.Force) & " " & _
                              ACavity

            End If

            AddLigneNDC(lTextNormal)

        End If


        ' If either end moment is nonzero, both are printed, so a zero moment at one end still
        ' appears; values are divided by kMoment.
        If MyCharge.EndMoments(0) <> 0 Or MyCharge.EndMoments(1) <> 0 Then

            AddLigneNDC("\TW3" & BlocCharges.Item("MOMENTEND") & " :" & _
                        DTAB02 & BlocCharges.Item("MELEFT") & " :" & _
                        "\T50M\-A\= = " & VB.Format(MyCharge.EndMoments(0) / kMoment, "0.00") & " " & UnitMoment)

            AddLigneNDC(DTAB02 & BlocCharges.Item("MERIGHT") & " :" & "\T50M\-B\= = " & _
                        VB.Format(MyCharge.EndMoments(1) / kMoment, "0.00") & " " & UnitMoment)
        End If

        ' charges surfaciques
        '---------------------
        If MyCharge.SurfacicF <> 0 Then

            ' largeur de la bande chargee
            LargeurCharge = tabPoutres(iPoutreEnCours).LargeurSurfacicLoad

            ' Orientation des forces
            Select Case MyCharge.OrientSurf

                ' Normal and vertical surface loads act over the top flange length, while
                ' projected loads act over the horizontal span PorteeH. Lmid feeds the loaded
                ' area, e.g. 6 m by a width of 2 m gives S = 12 m².
                Case Cls_ForceRepartie.Enu_Orientation.Normale
                    ACavity = BlocCharges.Item("SLNORMAL")
                    Lmid = tabPoutres(iPoutreEnCours).LongueurSemelleSup

                Case Cls_ForceRepartie.Enu_Orientation.Verticale
                    ACavity = BlocCharges.Item("SLVERTICAL")
                    Lmid = tabPoutres(iPoutreEnCours).LongueurSemelleSup

                Case Cls_ForceRepartie.Enu_Orientation.Projetee
                    ACavity = BlocCharges.Item("SLPROJECTED")
                    Lmid = tabPoutres(iPoutreEnCours).PorteeH

            End Select

            ' surface chargee
            SurfaceCharge = Lmid * LargeurCharge

            AddLigneNDC("\TW3" & BlocCharges.Item("SURFACIC") & " :" & DTAB02 & _
                        "p = " & VB.Format(MyCharge.SurfacicF / kPression, fmtUnitForces(indUnitForces)) & _
                        " " & UnitPression & " (" & ACavity & ")")

            ' Longueur de calcul
            AddLigneNDC(DTAB02 & BlocCharges.Item("SLAREA") & " :" & "\T60S = L d = " & _
                        VB.Format(SurfaceCharge / kUnitLongueur(indUnitLongueur) ^ 2, fmtUnitLongueur(indUnitLongueur)) & _
                        " " & tabUnitLongueur(indUnitLongueur) & "\+2\=")

            ' The line is not ended here, so the width "and d = ..." is added to the same line by
            ' the next call.
            AddligneNoRetour(DTAB02 & BlocCharges.Item("SLCALCULATED") & " :" & "\T60L = " & GetString(Lmid, Enu_TypeVariable.Longueur))
            AddLigneNDC(" " & BlocCharges.Item("AND") & " d = " & GetString(LargeurCharge, Enu_TypeVariable.Longueur))

            ' Resultante eventuelle
            MyCharge.GetResultantesSurfacicLoad(tabPoutres(iPoutreEnCours).Type, _
            tabPoutres(iPoutreEnCours).PorteeH, _
            tabPoutres(iPoutreEnCours).LongueurSemelleSup, _
            tabPoutres(iPoutreEnCours).LargeurSurfacicLoad, _
            tabPoutres(iPoutreEnCours).AlphaSemelleSup, j, k)

            ' j and k come back from GetResultantesSurfacicLoad: k is printed as the vertical
            ' resultant and j as the horizontal one.
            AddLigneNDC(DTAB02 & BlocCharges.Item("SLRESULT") & " : " & _
            "\T60" & BlocCharges.Item("SLRVERTICAL") & " : \T70R\-p,v\= = " & GetString(k, Enu_TypeVariable.Force))

            AddLigneNDC("\T60" & BlocCharges.Item("SLRHORIZONTAL") & " : \T70R\-p,h\= = " & GetString(j, Enu_TypeVariable.Force))

        End If

        ' charges ponctuelles
        '---------------------
        If MyCharge.PonctualLoads.Count > 0 Then

            ' Any point load raises the caller's warning flag before the table is drawn.
            lWarning = True
            AddligneNoRetour("\TW3" & BlocCharges.Item("CONCENTRATED") & " :")
            ' Four-column table with two header rows: labels first, then symbols with units. The
            ' first column carries the row number.
            AddLigneNDC("\TABLEAU 40")
            InitialiseLigne(4, 1.2)
            AddCellule(5, 0, PositionTexteInCell.Centre, "")
            AddCelluleFond(10, 7, PositionTexteInCell.Centre, BlocCharges.Item("CLLOCATION"))
            AddCelluleFond(10, 6, PositionTexteInCell.Centre, BlocCharges.Item("CLINTENSITY"))
            AddCelluleFond(10, 6, PositionTexteInCell.Centre, BlocCharges.Item("CLORIENTATION"))

            InitialiseLigne(4, 1.2)
            AddCellule(5, 8, PositionTexteInCell.Centre, "")
            AddCelluleFond(10, 13, PositionTexteInCell.Centre, "x (" & tabUnitLongueur(indUnitLongueur) & ")")
            AddCelluleFond(10, 12, PositionTexteInCell.Centre, "F (" & tabUnitForces(indUnitForces) & ")")
            AddCelluleFond(10, 12, PositionTexteInCell.Centre, "")

            ' Modification de la mise en page
            ' l'affichage de la position de la charge ponctuelle n'est plus divisée par 2
            Dim idCenter As Integer = 13
            Dim idCenter2 As Integer = 12

            For id = 0 To MyCharge.PonctualLoads.Count - 1

                If MyCharge.PonctualLoads.Item(id).Type = Cls_Force.Enu_Orientation.Normale Then
                    ACavity = BlocCharges.Item("CLNORMAL")
                Else
                    ACavity = BlocCharges.Item("CLVERTICAL")
                End If

                ' On curved beams xPos is read as an angle: it is shifted by half of
                ' AnglePoutreCourbe and multiplied by the radius. For example R = 20, xPos = 0.05
                ' and angle 0.3 give x = 20 × (0.05 + 0.15) = 4.
                If lCourbe Then

                    ' déprécié
                    xCharge = RCourbure * (MyCharge.PonctualLoads.Item(id).xPos + AnglePoutreCourbe / 2)

                Else

                    ' en ligne droite
                    xCharge = MyCharge.PonctualLoads.Item(id).xPos

                End If

                InitialiseLigne(4, HLIGNE)
                ' Rows are numbered from 1 by list position.
                AddCelluleFond(5, 15, PositionTexteInCell.Centre, CStr(id + 1))
                AddCellule(10, idCenter2, PositionTexteInCell.Centre, GetStringInUnit(xCharge, Enu_TypeVariable.Longueur, 4, 3, False))
                AddCellule(10, idCenter2, PositionTexteInCell.Centre, GetStringInUnit(MyCharge.PonctualLoads.Item(id).Force, Enu_TypeVariable.Force, 4, 3, False))
                AddCellule(10, idCenter2, PositionTexteInCell.Centre, ACavity)
            Next id
            FinTableau()
            SauteLigne()

        End If


        ' charges reparties
        '-------------------

        ' test de la prise en compte du poids propre dans les chargements répartis
        ' si dalle == chargement => on ne compte pas 1 traçage
        ' si dalle <> chargement => on compte 1 tracage de plus
        iVertical = MyCharge.DistributedLoads.Count - 1
        ' ii skips index 0 when it holds the self-weight of a permanent case.
        If lPermanent Then
            ii = 1
        Else
            ii = 0
        End If

        ' i is the number of rows to list. Three distributed loads on a permanent case give 3 - 1
        ' = 2 rows (indices 1 and 2). An empty list on a variable case gives 0, so no table is
        ' written.
        i = iVertical - ii + 1

        If i > 0 Then

            ' file a puce + Tableau des charges repartis
            AddligneNoRetour("\TW3" & BlocCharges.Item("DISTRIBUTED") & " :")

            Dim szC(5) As Single
            Dim tW As Single
            ' Column widths of the six-column table: row number, then x1, q1, x2, q2 and
            ' orientation.
            szC(0) = 5 : szC(1) = 10 : szC(2) = 10
            szC(3) = 10 : szC(4) = 10 : szC(5) = 10

            tW = 5 + 10 + 10 + 10 + 10 + 10

            AddLigneNDC("\TABLEAU 40")
            InitialiseLigne(6, 1.2)
            AddCellule(szC(0), 0, PositionTexteInCell.Centre, "")
            AddCelluleFond(szC(1), 7, PositionTexteInCell.Centre, BlocCharges.Item("CLLOCATION"))
            AddCelluleFond(szC(2), 6, PositionTexteInCell.Centre, BlocCharges.Item("CLINTENSITY"))
            AddCelluleFond(szC(3), 6, PositionTexteInCell.Centre, BlocCharges.Item("CLLOCATION"))
            AddCelluleFond(szC(4), 6, PositionTexteInCell.Centre, BlocCharges.Item("CLINTENSITY"))
            AddCelluleFond(szC(5), 6, PositionTexteInCell.Centre, BlocCharges.Item("CLORIENTATION"))

            InitialiseLigne(6, 1.2)
            AddCellule(szC(0), 8, PositionTexteInCell.Centre, "")
            AddCelluleFond(szC(1), 13, PositionTexteInCell.Centre, "x\-1\= (" & tabUnitLongueur(indUnitLongueur) & ")")
            AddCelluleFond(szC(2), 12, PositionTexteInCell.Centre, "q\-1\= (" & tabUnitForces(indUnitForces) & "/" & tabUnitLongueur(indUnitLongueur) & ")")
            AddCelluleFond(szC(3), 12, PositionTexteInCell.Centre, "x\-2\= (" & tabUnitLongueur(indUnitLongueur) & ")")
            AddCelluleFond(szC(4), 12, PositionTexteInCell.Centre, "q\-2\= (" & tabUnitForces(indUnitForces) & "/" & tabUnitLongueur(indUnitLongueur) & ")")
            AddCelluleFond(szC(5), 12, PositionTexteInCell.Centre, "")

            Dim idCenter As Integer = 13
            Dim idCenter2 As Integer = 12

            ' Rows keep their list index plus one, so with a self-weight at index 0 the first
            ' listed row is numbered 2.
            For id = ii To iVertical

                If MyCharge.DistributedLoads.Item(id).Type = Cls_ForceRepartie.Enu_Orientation.Normale Then
                    ACavity = BlocCharges.Item("CLNORMAL")
                Else
                    ACavity = BlocCharges.Item("CLVERTICAL")
                End If

                InitialiseLigne(6, HLIGNE)
                AddCelluleFond(szC(0), 15, PositionTexteInCell.Centre, CStr(id + 1))
                AddCellule(szC(1), idCenter2, PositionTexteInCell.Centre, GetStringInUnit(MyCharge.DistributedLoads(id).xPos1, Enu_TypeVariable.Longueur, 4, 3, False))
                AddCellule(szC(2), idCenter2, PositionTexteInCell.Centre, GetStringInUnit(MyCharge.DistributedLoads(id).ForceQ1, Enu_TypeVariable.ForceLineique, 4, 3, False))
                AddCellule(szC(3), idCenter2, PositionTexteInCell.Centre, GetStringInUnit(MyCharge.DistributedLoads(id).xPos2, Enu_TypeVariable.Longueur, 4, 3, False))
                AddCellule(szC(4), idCenter2, PositionTexteInCell.Centre, GetStringInUnit(MyCharge.DistributedLoads(id).ForceQ2, Enu_TypeVariable.ForceLineique, 4, 3, False))
                AddCellule(szC(5), idCenter2, PositionTexteInCell.Centre, ACavity)

            Next id

            FinTableau()
            SauteLigne()

        End If

        '   Reactions de la pouter chargee   :
        '------------------------------------------
        If lNOQ Then
            ' pas de chargement défini!!
            AddLigneNDC("\TW3" & BlocCharges.Item("NOLOAD"))
        Else

            ' calcul des résultantes éventuelles

            ' BiAppuyee
            ' Console
            ' Fixe/libre
            ' fixe/appuye
            ' appuyes/appuyes

            MyCharge.GetResultantesSurfacicLoad(tabPoutres(iPoutreEnCours).Type, _
            tabPoutres(iPoutreEnCours).PorteeH, _
            tabPoutres(iPoutreEnCours).LongueurSemelleSup, _
            tabPoutres(iPoutreEnCours).LargeurSurfacicLoad, _
            tabPoutres(iPoutreEnCours).AlphaSemelleSup, ForceVertW, Landa)

            ' Landa, returned by the surface-load resultant call just above, is fed into
            ' GetReactions, so that call must come first. XX receives the reactions read below.
            MyCharge.GetReactions(tabPoutres(iPoutreEnCours).Type, tabPoutres(iPoutreEnCours).Support, _
            tabPoutres(iPoutreEnCours).PorteeH, tabPoutres(iPoutreEnCours).RayCourbe, tabPoutres(iPoutreEnCours).AlphaSemelleSup, _
            tabPoutres(iPoutreEnCours).AlphaAxeNeutre, Landa, XX)

            ' Only simply supported and cantilever beams print reactions; for any other support
            ' type nothing is written. For a cantilever, XX(1) is a moment and is divided by
            ' kMoment.
            Select Case tabPoutres(iPoutreEnCours).Support

                Case Cls_Beam.Enu_Supports.BiAppuyee

                    AddLigneNDC("\TW3" & BlocCharges.Item("REACTIONS") & " :" & DTAB02 & _
                        BlocCharges.Item("RLEFTEND") & " :" & _
                        "\T50R\-Av\= = " & GetString(XX(0), Enu_TypeVariable.Force))

                    AddLigneNDC(DTAB02 & BlocCharges.Item("RRIGHTEND") & " : " & _
                      "\T50R\-Bv\= = " & GetString(XX(1), Enu_TypeVariable.Force))

                Case Cls_Beam.Enu_Supports.Console

                    AddLigneNDC("\TW3" & BlocCharges.Item("CONSREACTIONS") & " :" & _
                    DTAB02 & BlocCharges.Item("CONSFORCE") & " :" & _
                    "\T50R\-Av\= = " & GetString(XX(0), Enu_TypeVariable.Force))

                    AddLigneNDC(DTAB02 & BlocCharges.Item("CONSMOMENT") & " : " & "\T50M\-A\= = " & _
                                VB.Format(XX(1) / kMoment, fmtUnitForces(indUnitForces)) & " " & UnitMoment)

            End Select

        End If


    End Sub
#End Region

#Region "Affichage des Coefficients Gamma"
    ''' <summary>
    ''' Writes the load partial factors, then the resistance factors (M0, M1, M2, fire). Mixed steel
    ''' beams also get the V and C factors.
    ''' </summary>
    Private Sub EditionCoefficientsGamma(ByVal MyBeam As Cls_Beam)

        Dim tt As String
        Dim FORMAT_GAMMA As String

        FORMAT_GAMMA = FORMATGAMMA
        tt = "\T45= "

        ' calcul du nombre de lignes necessaires
        If nbLignes + 6.5 > 56 Then SautePage()

        AddTitre(2, BlocG.Item("GAMMA"))
        AddLigneNDC(TABW2 & BlocG.Item("GAMMALOAD") & " :" & "\T40\Sg\s\-G.sup\=" & tt & _
                    VB.Format(MyBeam.Gamma.GammaGSup, FORMAT_GAMMA))
        AddLigneNDC("\T40\Sg\s\-G.inf\=" & tt & VB.Format(MyBeam.Gamma.GammaGInf, FORMAT_GAMMA))
        AddLigneNDC("\T40\Sg\s\-Q\=" & tt & VB.Format(MyBeam.Gamma.GammaQ, FORMAT_GAMMA))
        SauteLigne()
        AddLigneNDC(TABW2 & BlocG.Item("GAMMARESIST") & " :" & "\T40\Sg\s\-M0\=" & tt & _
                    VB.Format(MyBeam.Gamma.GammaM0, FORMAT_GAMMA))
        AddLigneNDC("\T40\Sg\s\-M1\=" & tt & VB.Format(MyBeam.Gamma.GammaM1, FORMAT_GAMMA))
        AddLigneNDC("\T40\Sg\s\-M2\=" & tt & VB.Format(MyBeam.Gamma.GammaM2, FORMAT_GAMMA))
        AddLigneNDC("\T40\Sg\s\-M,fi\=" & tt & VB.Format(MyBeam.Gamma.GammaMFeu, FORMAT_GAMMA))

        ' The V and C factors exist only for MixteAcier beams. When lDiffGammaV is set, two V
        ' factors are printed, each followed by its reference text.
        If MyBeam.EstPoutreMixte Then

            ' Differenciation des GammaV eventuels
            If MyBeam.Gamma.lDiffGammaV Then
                AddLigneNDC("\T40\Sg\s\-V,1\=" & tt & VB.Format(MyBeam.Gamma.GammaV, FORMAT_GAMMA) & " " & BlocG.Item("GAMMAVEQ618"))
                AddLigneNDC("\T40\Sg\s\-V,2\=" & tt & VB.Format(MyBeam.Gamma.GammaV2, FORMAT_GAMMA) & " " & BlocG.Item("GAMMAVEQ619"))
            Else
                AddLigneNDC("\T40\Sg\s\-V\=" & tt & VB.Format(MyBeam.Gamma.GammaV, FORMAT_GAMMA))
            End If

            AddLigneNDC("\T40\Sg\s\-V,fi\=" & tt & VB.Format(MyBeam.Gamma.GammaVFeu, FORMAT_GAMMA))

            AddLigneNDC("\T40\Sg\s\-C\=" & tt & VB.Format(MyBeam.Gamma.GammaC, FORMAT_GAMMA))
            AddLigneNDC("\T40\Sg\s\-C,fi\=" & tt & VB.Format(MyBeam.Gamma.GammaCFeu, FORMAT_GAMMA))

        End If

    End Sub
#End Region

#Region "Affichage des combinaisons"
    ''' <summary>
    ''' Writes the list of load combinations by limit state: ELU and ELS always, fire for steel and
    ''' mixed steel beams, and two extra series for mixed beams without Dalle.lEtaiement. Beams
    ''' whose loads are given by tables get no combination section.
    ''' </summary>
    Private Sub EditionCombinaisons(ByVal MyBeam As Cls_Beam)

        Dim FORMAT_COEFF As String
        Dim i As Integer
        Dim lDefini() As Boolean
        Dim lWarningPCL As Boolean

        Dim SymbLoad As New List(Of String)

        lWarningPCL = False

        FORMAT_COEFF = "0.00"

        If MyBeam.lLoadsByTables Then
            Exit Sub
        End If

        ' The symbol list is built in the same order as Chargements, so index n of SymbLoad,
        ' lDefini and each coefficient list refers to the same load case.
        For i = 0 To MyBeam.Chargements.Count - 1
            SymbLoad.Add(MyBeam.Chargements.Item(i).Symbole)
        Next i

        If MyBeam.EstPoutreMixte And Not MyBeam.Dalle.lEtaiement Then
            lWarningPCL = True
        End If

        ' recup des chargements définis et maj des coefficients des combinaisons
        MyBeam.ChargementsDefinis(lDefini)
        MyBeam.MAJ_CoefficientsCombinaisons()

        ' Titre du chapitre
        AddTitre(2, BlocG.Item("LCOMB"), 5)


        ' ELU
        EditionUneSerieCombinaisons(BlocG.Item("COMBELU"), lDefini, MyBeam.lCombELURules, "U", MyBeam.CoefCombELU, SymbLoad, BlocG.Item("NOCOMB"))
        SauteLigne()

        ' ELS
        EditionUneSerieCombinaisons(BlocG.Item("COMBELS"), lDefini, MyBeam.lCombELSRules, "S", MyBeam.CoefCombELS, SymbLoad, BlocG.Item("NOCOMB"))

        ' Feu
        Select Case MyBeam.Type
            ' Fire combinations are printed only for steel and mixed steel beams; other types skip
            ' this series.
            Case Cls_Beam.Enu_TypeBeam.HauteurConstante, Cls_Beam.Enu_TypeBeam.PoutreMixte
                SauteLigne()
                EditionUneSerieCombinaisons(BlocG.Item("COMBFIRE"), lDefini, MyBeam.lCombFeuRules, "UF", MyBeam.CoefCombFeu, SymbLoad, BlocG.Item("NOCOMB"))
        End Select

        ' lWarningPCL selects the ELUc and ELScar series, labelled with the lower-case symbols "u"
        ' and "s".
        If lWarningPCL Then

            ' ELUc
            EditionUneSerieCombinaisons(BlocG.Item("COMBELUC"), lDefini, MyBeam.lCombELCURules, "u", MyBeam.CoefCombELCU, SymbLoad, BlocG.Item("NOCOMB"))

            ' ELScar
            EditionUneSerieCombinaisons(BlocG.Item("COMBELSC"), lDefini, MyBeam.lCombELCSRules, "s", MyBeam.CoefCombELCS, SymbLoad, BlocG.Item("NOCOMB"))


        End If

    End Sub

    ''' <summary>
    ''' Prints one series: the title, then one line per retained combination, built by adding each
    ''' load case's coefficient to msg through AjouteCasDansChaineCombi, or ChaineNoSelect when none
    ''' is retained.
    ''' </summary>
    Private Sub EditionUneSerieCombinaisons(ByVal Titre As String, ByVal lDefini() As Boolean, _
    ByVal lComb() As Boolean, ByVal Symbole As String, ByVal Coefficients() As List(Of Double), _
    ByVal SymbLoad As List(Of String), ByVal ChaineNoSelect As String)

        Dim msg As String
        Dim i As Integer, iCas As Integer
        Dim lLigneEcrite As Boolean
        Dim ii As Integer
        Dim iTab As Integer
        ' nbEntetes is the number of load cases; beyond four, the fifth case (index 4) gets
        ' special ordering below.
        Dim nbEntetes As Integer = SymbLoad.Count
        Dim lfull As Boolean
        Dim lCombExiste As Boolean = False
        Dim nbCombs As Integer = 0

        ' comptage des combinaisons retenues
        For i = 0 To lComb.GetUpperBound(0)
            If lComb(i) Then
                nbCombs += 1
            End If
        Next i

        lCombExiste = nbCombs > 0

        ' The page break is estimated at one line per retained combination against the 56-line
        ' page.
        If nbLignes + nbCombs > 56 Then SautePage()

        ' Titles over 40 characters take a line of their own; shorter ones leave the line open, so
        ' the first combination or the no-combination text follows on the same line.
        If Titre.Length > 40 Then
            AddLigneNDC("\T11\I" & Titre & "\i")
        Else
            AddligneNoRetour("\T11\I" & Titre & "\i")
        End If

        If lCombExiste Then

            ' nombre de cas de charges a parcourir
            ii = SymbLoad.Count - 1
            ' With five load cases, ii drops to 3: index 4 is added first at 540, then indices 0
            ' to 3 in the loop, so each case appears once.
            If ii = 4 Then
                ii -= 1
            End If

            ' Boucle sur les combinaisons
            For i = 0 To lComb.GetUpperBound(0)
                If lComb(i) Then

                    ' Trace
                    msg = DTAB02 & Symbole & CStr(i + 1) & " ="

                    ' data intervenant dans le calcul du coefficient
                    lfull = True
                    ' The tab position and the lfull flag are handed to the helper with every call
                    ' and carry its state from one load case to the next.
                    iTab = 45
                    lLigneEcrite = True
                    If nbEntetes > 4 Then
                        AjouteCasDansChaineCombi(msg, lfull, iTab, Coefficients(i).Item(4), lDefini(4), SymbLoad.Item(4))
                        lLigneEcrite = lfull
                    End If

                    For iCas = 0 To ii
                        If iCas = 4 Then Continue For
                        AjouteCasDansChaineCombi(msg, lfull, iTab, Coefficients(i).Item(iCas), lDefini(iCas), SymbLoad.Item(iCas))
                        ' lLigneEcrite ends True only if lfull stayed True after every call; msg
                        ' is written here only when at least one call left lfull False.
                        lLigneEcrite = lLigneEcrite And lfull
                    Next iCas

                    If Not lLigneEcrite Then
                        AddLigneNDC(msg)
                    End If

                End If
            Next i
        Else

            ' pas de combi a afficher!!!!
            AddLigneNDC(DTAB02 & ChaineNoSelect)

        End If

    End Sub
#End Region

#Region "Affichage des caracteristiques du profil des poutres"
    ''' <summary>
    ''' lNewBase chooses between the two steel-property layouts.
    ''' </summary>
    Private Sub EditionProprietesAcier(ByVal MyBeam As Cls_Beam)
        If MyBeam.lNewBase Then
            EditionProprietesAcierNew(MyBeam)
        Else
            EditionProprietesAcierOld(MyBeam)
        End If
    End Sub

    ''' <summary>
    ''' Prints the steel section properties. Catalogue sections go through
    ''' GestionAffichageBaseSteel, and user-defined sections through GestionAffichageUserSteel. When
    ''' the top and bottom sections are of different kinds, both routines are called, catalogue part
    ''' first.
    ''' </summary>
    Private Sub EditionProprietesAcierNew(ByVal MyBeam As Cls_Beam)

        Dim lFirst As Boolean = True
        Dim lCompatible As Boolean
        Dim lSymetric As Boolean = False
        Dim lSautePage As Boolean = False

        Dim lSupUser As Boolean
        Dim lInfUser As Boolean

        ' Estimated height of the block in lines, used for the page-break test.
        Dim hTextEstim As Integer = 12

        lSupUser = MyBeam.SectionSup.lUser Or MyBeam.SectionSup.AcierNew.lUser
        lInfUser = MyBeam.SectionInf.lUser Or MyBeam.SectionInf.AcierNew.lUser

        ' lFirst means both sections come from the catalogue, and lCompatible means both are
        ' user-defined; any mix forces a new page.
        lFirst = Not lSupUser And Not lInfUser
        lCompatible = lSupUser And lInfUser

        If Not (lFirst Or lCompatible) Then lSautePage = True

        If nbLignes + hTextEstim > 56 Then lSautePage = True
        If lSautePage Then SautePage()

        AddTitre(2, BlocInter.Item("STEELP"), False)

        If lFirst Then

            ' Symmetry is only taken into account when both sections come from the catalogue; the
            ' mixed case passes False.
            lSymetric = MyBeam.lSymetric

            ' on passe en revue les 2 possibilités de profil... moins fléxible mais plus sur!
            GestionAffichageBaseSteel(MyBeam, Not lSupUser, Not lInfUser, lSymetric)

        ElseIf lCompatible Then

            GestionAffichageUserSteel(MyBeam, lSupUser, lInfUser)

        Else

            ' incompatible
            If lSupUser Then
                ' The negated flags tell the catalogue routine which side is its own, and the user
                ' routine gets the original flags for the other side.
                GestionAffichageBaseSteel(MyBeam, Not lSupUser, Not lInfUser, False)
                GestionAffichageUserSteel(MyBeam, lSupUser, lInfUser)
            ElseIf lInfUser Then
                GestionAffichageBaseSteel(MyBeam, Not lSupUser, Not lInfUser, False)
                GestionAffichageUserSteel(MyBeam, lSupUser, lInfUser)
            End If

        End If

    End Sub
#End Region

End Module
