Imports System.Math

''' <summary>
''' Groups one slab's geometry, its deck, concrete and connector objects, and up to three connector
''' zones laid end to end along the beam. The Zon* arrays have three slots, indices 0 to 2, so
''' nZones must stay between 1 and 3. The zone loops below walk only the first nZones slots, while
''' both transfer methods copy all three.
''' </summary>
Public Class cls_Dalle
    ' Information sur la section de dalle
    Enum Enu_TypeDalle
        DallePleine = 0
        DalleAvecBac = 1
    End Enum
    ''' <summary>
    ''' Total slab depth in metres. Mass per metre, the resisting thickness and the drawn section
    ''' all start from it, and the deck height or the plank thickness is subtracted from it where
    ''' needed.
    ''' </summary>
    Public Epaisseur As Double = 0.15
    ''' <summary>
    ''' Plank thickness in metres, read only where lPreDalle is True, in EpaisseurResistante and
    ''' DistanceSemelle.
    ''' </summary>
    Public EpPreDalle As Double = 0.05
    ''' <summary>
    ''' DefinirBac switches this to DalleAvecBac. Nearly every calculation below branches on it, and
    ''' for a decked slab also on Bac.SensPorteur.
    ''' </summary>
    Public dType As Enu_TypeDalle = Enu_TypeDalle.DallePleine
    Public Bac As Cls_Bac
    Public Connecteur As Cls_Connecteur
    Public lEtaiement As Boolean = False
    Public lPreDalle As Boolean = False
    Public Beton As New Cls_Beton
    Public lTremie As Boolean = False
    Public sLMax(1) As Double
    Public nZones As Integer = 1
    ''' <summary>
    ''' Zone lengths in metres, from the left end of the beam. Their sum is the span, which
    ''' MAJ_NouvelleLongueur and InitialiseZones keep in line.
    ''' </summary>
    Public ZonLongueur(2) As Double
    ''' <summary>
    ''' Number of connectors per file, a file being one cross-section of connectors. Every file
    ''' count is multiplied by it to give a connector count.
    ''' </summary>
    Public ZonNbRows(2) As Integer
    ''' <summary>
    ''' Distance between files, used when connectors can be placed freely: a solid slab, or deck
    ''' ribs parallel to the beam.
    ''' </summary>
    Public ZonEspacement(2) As Double
    ''' <summary>
    ''' Number of deck pitches between two files when the ribs cross the beam; 1 puts a file in
    ''' every rib. It is a divisor in MAJConnexionZones, so it must never be zero.
    ''' </summary>
    Public ZonPasStudBac(2) As Integer
    ' Types utiles pour les dalles collaborantes
    Enum Enu_OrientationHilti
        Longitudinal = 0
        Transverse = 1
    End Enum
    ''' <summary>
    ''' Per-zone setting that chooses which PHiltiRd entry ResistanceConnecteur reads for Hilti
    ''' connectors.
    ''' </summary>
    Public ZonOrientationHilti(2) As Enu_OrientationHilti
    ''' <summary>
    ''' Absolute abscissa of the first file of each zone, measured from the left end of the beam.
    ''' MAJConnexionZones writes it and ZoneNbFilesEntier reads it for ribs across the beam. Neither
    ''' TransfertFrom overload copies it, so after a transfer it keeps this slab's previous values
    ''' until MAJConnexionZones runs again.
    ''' </summary>
    Public ZonPosZeroStud(2) As Double
    Public lAutoPP As Boolean = True
    'Équivalent de la mise à la masse de la partie non fissurée de la dalle
    Public EquivalentQ As Double = 0.0
    Public SigmaEle As List(Of Double())
    Public SigmaELU As List(Of Double())
    Public lContrainteDalleOK As Boolean
    Public RebarFy As Double = 500.0
    ''' <summary>
    ''' Creates its own deck and a default connector. Every zone gets one pitch per file and
    ''' longitudinal Hilti orientation, so the step, a divisor in MAJConnexionZones, starts at 1
    ''' rather than zero.
    ''' </summary>
    Public Sub New()
        Bac = New Cls_Bac
        Connecteur = New Cls_Connecteur("", 0.1, 0.015, 0.018, 0.02, 280.0, 400.0)
        ZonPasStudBac(0) = 1
        ZonPasStudBac(1) = 1
        ZonPasStudBac(2) = 1
        ZonOrientationHilti(0) = Enu_OrientationHilti.Longitudinal
        ZonOrientationHilti(1) = Enu_OrientationHilti.Longitudinal
        ZonOrientationHilti(2) = Enu_OrientationHilti.Longitudinal
    End Sub
#Region "Caractéristiques de la dalle"
    Private Const NUMBERSTUDSENTIERS As Boolean = False
    ''' <summary>
    ''' Nombre de surfaces potentielle de ruine susceptibles d'être cisaillées (longitudinalement)
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property NombreSurfacePotentielleRuineCisaillement() As Integer
        Get
            ' Two shear surfaces are counted only for a solid slab cast without a plank; a decked
            ' slab or a slab on a plank gives one.
            If dType = Enu_TypeDalle.DallePleine And Not lPreDalle Then
                Return 2
            Else
                Return 1
            End If
        End Get
    End Property
    ''' <summary>
    ''' Exigence normative sur le positionnement longitudinal des connecteurs par rapport 
    ''' à la dalle ou au le bac.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property EcartementMiniConnecteurs() As Double
        Get
            ' Hilti connectors use a fixed 0.05 m. Welded studs scale with the shank diameter:
            ' PhiTige 0.019 gives 0.0475 m in a solid slab and 0.076 m on a deck.
            If Connecteur.Type = Cls_Connecteur.enu_TypeGoujons.ConnecteurHILTI Then
                Return 0.05
            Else
                Dim PhiStud As Double = Connecteur.PhiTige

                If dType = Enu_TypeDalle.DallePleine Then
                    Return 2.5 * PhiStud
                Else
                    Return 4 * PhiStud
                End If
            End If
        End Get
    End Property
    ''' <summary>
    ''' Proportionne les longueurs des zones de la dalle au nouveau portée
    ''' </summary>
    ''' <param name="NewPortee"></param>
    ''' <remarks></remarks>
    Public Sub MAJ_NouvelleLongueur(ByVal NewPortee As Double)
        ' Rescales the zones proportionally so their sum becomes the new span. The zones are left
        ' alone when the current sum is already within one thousandth of the new span. Example:
        ' zones of 2, 4 and 2 m with a new span of 10 m become 2.5, 5 and 2.5 m.
        Dim MyEps As Double = NewPortee / 1000.0
        Dim Portee As Double
        Dim j As Integer
        Portee = ZonLongueur(0)
        For j = 1 To nZones - 1
            Portee = Portee + ZonLongueur(j)
        Next j
        If Abs(Portee - NewPortee) > MyEps Then
            ' With every zone at zero there is no ratio to keep, so the span is split equally.
            If Portee = 0 Then
                For j = 0 To nZones - 1
                    ZonLongueur(j) = NewPortee / nZones
                Next j
            Else
                For j = 0 To nZones - 1
                    ZonLongueur(j) = ZonLongueur(j) * NewPortee / Portee
                Next j
            End If
        End If
    End Sub
    ''' <summary>
    ''' Renseigne toutes les informations du bac servant de coffrage à la dalle. Précise le type de dalle 
    ''' comme ayant un bac collaborant associé. 
    ''' </summary>
    ''' <param name="Etiquette">Nom du bac collaborant définit par l'utilisateur ou le fabricant</param>
    ''' <param name="b1">Largeur du talon supérieure (m)</param>
    ''' <param name="b2">Largeur du talon inférieure (m)</param>
    ''' <param name="t">Epasseur la tôle (m)</param>
    ''' <param name="e">Pas de nervure (m)</param>
    ''' <remarks></remarks>
    Public Sub DefinirBac(ByVal Etiquette As String, ByVal b1 As Single, ByVal b2 As Single, _
                          ByVal t As Single, ByVal e As Single)
        Bac.DefinirBac(Etiquette, b1, b2, t, e)
        dType = Enu_TypeDalle.DalleAvecBac
    End Sub
    ''' <summary>
    ''' Retourne la masse linéique du bac collaborant rapportée au mètre linéaire
    ''' </summary>
    ''' <param name="dWidth">Largeur de calcul élémentaire de reprise</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetMasseLineicBac(ByVal dWidth As Double) As Double
        Select Case dType
            Case Enu_TypeDalle.DalleAvecBac
                ' Bac.M is scaled by the tributary width; a solid slab carries no deck mass.
                Return Bac.M * dWidth
            Case Enu_TypeDalle.DallePleine
                Return 0.0
        End Select
    End Function
    ''' <summary>
    ''' Retourne la masse linéique rapportée au mètre linéaire
    ''' </summary>
    ''' <param name="dWidth">Largeur de calcul élémentaire de reprise (m)</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetMasseLineic(ByVal dWidth As Double) As Double
        Select Case dType
            Case Enu_TypeDalle.DalleAvecBac
                ' Concrete depth per unit width is the full thickness minus the empty part of the
                ' rib zone. That empty part is Bac.h times one minus the mean rib width (b1 + b2)
                ' / 2 over the pitch e. Example: Epaisseur 0.12, h 0.06, b1 0.10, b2 0.14 and e
                ' 0.20 give 0.06 × 0.4 = 0.024, so 0.096 m of concrete, then times density and
                ' width.
                Return Beton.Densite * dWidth _
                * (Epaisseur - Bac.h * (1 - (Bac.b1 + Bac.b2) / (2 * Bac.e)))
            Case Enu_TypeDalle.DallePleine
                Return Beton.Densite * dWidth * Epaisseur
        End Select
    End Function
    ''' <summary>
    ''' Importe toutes les propriétés d'une autre dalle
    ''' </summary>
    ''' <param name="MyDalle">Dalle source</param>
    ''' <remarks></remarks>
    Public Sub TransfertFrom(ByVal MyDalle As cls_Dalle)
        ' Copies every scalar and all three zone slots whatever nZones is. The deck, concrete and
        ' connector are then handed to their own transfer methods, so this slab keeps its existing
        ' Bac, Beton and Connecteur objects instead of taking the source's references.
        Epaisseur = MyDalle.Epaisseur
        EpPreDalle = MyDalle.EpPreDalle
        dType = MyDalle.dType
        lEtaiement = MyDalle.lEtaiement
        lTremie = MyDalle.lTremie
        lPreDalle = MyDalle.lPreDalle
        sLMax(0) = MyDalle.sLMax(0)
        sLMax(1) = MyDalle.sLMax(1)
        nZones = MyDalle.nZones
        Dim iZone As Integer
        For iZone = 0 To 2
            ZonLongueur(iZone) = MyDalle.ZonLongueur(iZone)
            ZonEspacement(iZone) = MyDalle.ZonEspacement(iZone)
            ZonNbRows(iZone) = MyDalle.ZonNbRows(iZone)
            ZonPasStudBac(iZone) = MyDalle.ZonPasStudBac(iZone)
            ZonOrientationHilti(iZone) = MyDalle.ZonOrientationHilti(iZone)
        Next

        Bac.TransfertBac(MyDalle.Bac)
        Beton.TransfertFrom(MyDalle.Beton)
        Connecteur.TransfertFrom(MyDalle.Connecteur)
        RebarFy = MyDalle.RebarFy
    End Sub
    ''' <summary>
    ''' Importe toutes les propriétés d'une autre dalle
    ''' </summary>
    ''' <param name="MyDalle">Dalle source</param>
    ''' <param name="lModif">Différence entre la dalle source et la dalle</param>
    ''' <param name="lModifBac">Différence entre le Bac collaborant de la dalle source et la dalle</param>
    ''' <param name="lModifStud">Différence entre le Connecteur de la dalle source et la dalle</param>
    ''' <param name="lModifBeton">Différence entre le Beton de la dalle source et la dalle</param>
    ''' <remarks></remarks>
    Public Sub TransfertFrom(ByVal MyDalle As cls_Dalle, _
                             ByRef lModif As Boolean, ByRef lModifBac As Boolean, _
                             ByRef lModifStud As Boolean, ByRef lModifBeton As Boolean)
        ' Same copy as the overload above, but it also reports changes. lModif is raised by
        ' differences in the thickness, plank thickness, slab type, propping, opening and plank
        ' flags, RebarFy, sLMax, nZones or any of the three zone slots. The deck, concrete and
        ' connector flags come back from their own transfer calls.
        lModif = False
        If Epaisseur <> MyDalle.Epaisseur Then lModif = True
        If EpPreDalle <> MyDalle.EpPreDalle Then lModif = True
        If dType <> MyDalle.dType Then lModif = True
        If lEtaiement <> MyDalle.lEtaiement Then lModif = True
        If lTremie <> MyDalle.lTremie Then lModif = True
        If lPreDalle <> MyDalle.lPreDalle Then lModif = True

        If RebarFy <> MyDalle.RebarFy Then lModif = True

        Epaisseur = MyDalle.Epaisseur
        EpPreDalle = MyDalle.EpPreDalle
        dType = MyDalle.dType
        lEtaiement = MyDalle.lEtaiement
        lTremie = MyDalle.lTremie
        lPreDalle = MyDalle.lPreDalle
        RebarFy = MyDalle.RebarFy

        ' Each comparison runs before the matching assignment, because once a field has been
        ' copied it always equals the source and no change could be seen.
        If sLMax(0) <> MyDalle.sLMax(0) Then lModif = True
        If sLMax(1) <> MyDalle.sLMax(1) Then lModif = True
        sLMax(0) = MyDalle.sLMax(0)
        sLMax(1) = MyDalle.sLMax(1)
        Dim iZone As Integer
        If nZones <> MyDalle.nZones Then lModif = True
        ' All three slots are compared, so a difference left in a slot beyond nZones still counts
        ' as a change.
        For iZone = 0 To 2
            If ZonLongueur(iZone) <> MyDalle.ZonLongueur(iZone) Then lModif = True
            If ZonEspacement(iZone) <> MyDalle.ZonEspacement(iZone) Then lModif = True
            If ZonNbRows(iZone) <> MyDalle.ZonNbRows(iZone) Then lModif = True
            If ZonPasStudBac(iZone) <> MyDalle.ZonPasStudBac(iZone) Then lModif = True
            If ZonOrientationHilti(iZone) <> MyDalle.ZonOrientationHilti(iZone) Then lModif = True
        Next
        nZones = MyDalle.nZones
        For iZone = 0 To 2
            ZonLongueur(iZone) = MyDalle.ZonLongueur(iZone)
            ZonEspacement(iZone) = MyDalle.ZonEspacement(iZone)
            ZonNbRows(iZone) = MyDalle.ZonNbRows(iZone)
            ZonPasStudBac(iZone) = MyDalle.ZonPasStudBac(iZone)
            ZonOrientationHilti(iZone) = MyDalle.ZonOrientationHilti(iZone)
        Next
        Bac.TransfertFrom(MyDalle.Bac, lModifBac)
        Beton.TransfertFrom(MyDalle.Beton, lModifBeton)
        Connecteur.TransfertFrom(MyDalle.Connecteur, lModifStud)
    End Sub
#End Region
#Region "Déclaration des zones"
    ''' <summary>
    ''' Sets the zone count and splits the length equally: 3 zones over 9 m give 3 m each. Spacing,
    ''' rows and steps are left as they were.
    ''' </summary>
    Public Sub InitialiseZones(ByVal nbZones As Integer, ByVal Longueur As Double)
        nZones = nbZones
        Dim iZone As Integer
        For iZone = 0 To nbZones - 1
            ZonLongueur(iZone) = Longueur / nbZones
        Next iZone
    End Sub
#Region "Placement des connecteurs"
    ''' <summary>
    ''' Whole number of files in a zone. With free placement it is floor((L − s) / s) + 1, so L 2 m
    ''' and s 0.3 m give floor(5.67) + 1 = 6. With ribs across the beam, the spacing is pitch × step
    ''' and files are counted from ZonPosZeroStud to the right end of the zone, so MAJConnexionZones
    ''' must have run first.
    ''' </summary>
    Function ZoneNbFilesEntier(ByVal Indice As Integer) As Integer
        Dim SpBarre As Double

        If Not (dType = Enu_TypeDalle.DalleAvecBac And _
        Bac.SensPorteur = cls_Bac.Enu_SensPorteur.Perpendiculaire) Then
            SpBarre = ZonEspacement(Indice)
            Return Math.Floor((ZonLongueur(Indice) - SpBarre) / SpBarre) + 1
        Else
            ' The cumulative length up to and including this zone is the zone's right end, which
            ' matches the absolute ZonPosZeroStud. Example: a single 3 m zone with its first file
            ' at 0.1, pitch 0.2 and step 2 gives floor(2.9 / 0.4) + 1 = 8 files.
            SpBarre = Bac.e * ZonPasStudBac(Indice)
            Dim Longueur As Double = 0.0
            Dim PosStudZeroFromX As Double = ZonPosZeroStud(Indice)
            Longueur = 0.0
            Dim j As Integer
            For j = 0 To Indice
                Longueur = Longueur + ZonLongueur(j)
            Next j
            Return Math.Floor((Longueur - PosStudZeroFromX) / SpBarre) + 1
        End If
    End Function
    ''' <summary>
    ''' Fractional counterpart of ZoneNbFilesEntier, with no floor and no extra file. Free placement
    ''' gives (L − s) / s, so 2 m at 0.3 m gives 5.67 where the whole count is 6.
    ''' </summary>
    Function ZoneNbFiles(ByVal Indice As Integer) As Double
        Dim SpBarre As Double
        Dim NbFiles As Double

        If Not (dType = Enu_TypeDalle.DalleAvecBac And _
        Bac.SensPorteur = cls_Bac.Enu_SensPorteur.Perpendiculaire) Then
            SpBarre = ZonEspacement(Indice)
            NbFiles = (ZonLongueur(Indice) - SpBarre) / SpBarre
        Else
            SpBarre = Bac.e * ZonPasStudBac(Indice)
            Dim Longueur As Double = 0.0
            Dim PosStudZeroFromX As Double = ZonPosZeroStud(Indice)
            Longueur = 0.0
            Dim j As Integer
            For j = 0 To Indice
                Longueur = Longueur + ZonLongueur(j)
            Next j
            NbFiles = Longueur / SpBarre
            ' With ribs across the beam, the returned value is the zone length over pitch × step:
            ' 3 m over 0.4 m gives 7.5.
            NbFiles = ZonLongueur(Indice) / SpBarre
        End If
        Return NbFiles
    End Function
    ''' <summary>
    ''' Whole connector count of one zone, summed by NombreTotalConnecteurs.
    ''' </summary>
    Function ZoneNBStudEntier(ByVal Indice As Integer) As Integer
        Return ZoneNbFilesEntier(Indice) * ZonNbRows(Indice)
    End Function
    ''' <summary>
    ''' Fractional connector count of one zone, returned by NbStudInZonePosition when a whole zone
    ''' is covered.
    ''' </summary>
    Function ZoneNbStud(ByVal Indice As Integer) As Double
        Return ZoneNbFiles(Indice) * ZonNbRows(Indice)
    End Function
    ''' <summary>
    ''' Retourne l'espacement réel entre files de connecteurs dans une zone donnée
    ''' </summary>
    ''' <param name="iZone"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function EspacementFiles(ByVal iZone As Integer) As Double
        ' Actual file spacing. It is the stored spacing when connectors are placed freely, or step
        ' × rib pitch when the ribs cross the beam: step 2 and pitch 0.2 give 0.4 m.
        Select Case dType
            Case Enu_TypeDalle.DalleAvecBac
                Select Case Bac.SensPorteur
                    Case cls_Bac.Enu_SensPorteur.Longitudinal
                        EspacementFiles = ZonEspacement(iZone)
                    Case cls_Bac.Enu_SensPorteur.Perpendiculaire
                        EspacementFiles = ZonPasStudBac(iZone) * Bac.e
                End Select
            Case Enu_TypeDalle.DallePleine
                EspacementFiles = ZonEspacement(iZone)
        End Select
    End Function
    ''' <summary>
    ''' Fills ZonPosZeroStud for every zone. A solid slab or ribs along the beam let files go
    ''' anywhere, so each zone's files are centred in it. Ribs across the beam force files onto rib
    ''' axes, so positions are chained rib by rib from the first rib axis through all zones in
    ''' order. Longueur is the beam length.
    ''' </summary>
    Public Sub MAJConnexionZones(ByVal Longueur As Double)
        Dim StudSp As Double
        Dim iZone As Integer
        Dim lInDeck As Boolean

        Select Case dType
            Case cls_Dalle.Enu_TypeDalle.DalleAvecBac
                Select Case Bac.SensPorteur
                    Case cls_Bac.Enu_SensPorteur.Longitudinal
                        lInDeck = True
                    Case cls_Bac.Enu_SensPorteur.Perpendiculaire
                        lInDeck = False
                End Select
            Case cls_Dalle.Enu_TypeDalle.DallePleine
                lInDeck = True
        End Select

        If lInDeck Then
            Dim St As Double = 0.0
            Dim NbRows As Integer
            For iZone = 0 To nZones - 1
                StudSp = ZonEspacement(iZone)
                ' Here NbRows is the number of gaps between files, one less than
                ' ZoneNbFilesEntier's count, and the leftover length is split between both ends.
                ' Example: 2 m at 0.3 m gives 5 gaps totalling 1.5 m, so the first file sits 0.25
                ' m after the zone start.
                NbRows = Math.Floor((ZonLongueur(iZone) - StudSp) / StudSp)
                ZonPosZeroStud(iZone) = St + (ZonLongueur(iZone) - NbRows * StudSp) / 2.0
                ' St carries the start of the next zone so that positions stay absolute.
                St = St + ZonLongueur(iZone)
            Next iZone
        Else
            'Axe du premier bac
            Dim iLeft As Integer, iRight As Integer
            Dim PosX As Double, PosXRef As Double
            Dim MilieuPorteeX As Double
            Dim StX As Double, MyStX As Double
            Dim PosXMinFirst As Double
            ' MilieuPorteeX comes back as the abscissa of the first rib axis on the beam. Every
            ' later position is that value plus a whole number of pitches Bac.e.
            Bac.PositionnementSurPoutre(Longueur, iLeft, MilieuPorteeX)

            StX = 0.0
            PosXRef = 0.0
            PosXMinFirst = MilieuPorteeX
            For iZone = 0 To nZones - 1
                StX = StX + ZonLongueur(iZone)
                StudSp = Bac.e * ZonPasStudBac(iZone)
                ' iRight is the index, counted from PosXMinFirst, of the last rib axis that is not
                ' past the zone end StX. Example: PosXMinFirst 0.1, StX 3.2 and pitch 0.2 give
                ' floor(15.5) = 15, so 16 ribs.
                iRight = Math.Floor((StX - PosXMinFirst) / Bac.e)
                PosX = PosXMinFirst + iRight * Bac.e
                ' A step of 1 uses every rib, so the first file goes on the zone's first rib.
                If ZonPasStudBac(iZone) = 1 Then
                    ZonPosZeroStud(iZone) = PosXMinFirst
                Else
                    Dim iStart As Integer
                    Dim NbPasBac As Integer
                    Dim NbR As Integer
                    Dim j As Integer, MyXMinNew As Integer
                    Dim X_StartNew As Double, X_Start As Double
                    Dim PosXMinNew As Double
                    Dim lContinue As Boolean

                    ' iStart is the number of ribs in the zone. NbR is the largest number of ribs
                    ' by which the start can move right without reaching the next file slot.
                    iStart = iRight + 1
                    NbPasBac = Math.Floor(iStart / ZonPasStudBac(iZone))
                    NbR = ZonPasStudBac(iZone) - 1
                    If NbR = 0 Then
                        ZonPosZeroStud(iZone) = PosXMinFirst
                    Else
                        PosXRef = PosXMinFirst
                        ' MyStX is the number of files when starting on the first rib, which is
                        ' the ceiling of iStart over the step: 16 ribs at step 2 give 8.
                        MyStX = Math.Floor((iStart - 1) / ZonPasStudBac(iZone)) + 1
                        X_Start = PosXMinFirst + ((MyStX - 1) * ZonPasStudBac(iZone)) * Bac.e

                        j = 0
                        lContinue = True
                        ' Moves the start one rib at a time while the file count stays MyStX. The
                        ' first shift that loses a file stops the loop and is undone right after.
                        ' Example: 16 ribs at step 2 allow a one-rib shift (still 8 files), while
                        ' 15 ribs allow none (7 against 8).
                        While (lContinue) And (j < NbR)
                            j = j + 1
                            MyXMinNew = Math.Floor((iStart - 1 - j) / ZonPasStudBac(iZone)) + 1
                            lContinue = MyXMinNew = MyStX
                        End While
                        If Not lContinue Then j = j - 1
                        If j > 0 Then
                            ' After a shift, the last file of the shifted layout, X_StartNew, sets
                            ' BordDroit, the distance to the beam end. The start stays on the
                            ' first rib when PosXRef is no larger than BordDroit (within 1e-6);
                            ' otherwise it moves to the shifted rib. Example: a start of 0.1
                            ' shifted to 0.3 puts the last file at 0.3 + 14 × 0.2 = 3.1, so a 3.2
                            ' m beam gives BordDroit 0.1 and 0.1 is kept.
                            PosXMinNew = PosXRef + j * Bac.e
                            X_StartNew = PosXMinNew + (MyXMinNew - 1) * ZonPasStudBac(iZone) * Bac.e
                            Dim Epsi As Double = 0.000001, BordDroit As Double
                            BordDroit = Longueur - X_StartNew
                            If PosXRef <= BordDroit + Epsi Then
                                ZonPosZeroStud(iZone) = PosXRef
                            Else
                                ZonPosZeroStud(iZone) = PosXMinNew
                            End If
                        Else
                            ZonPosZeroStud(iZone) = PosXMinFirst
                        End If
                    End If
                End If
                ' The next zone starts on the rib right after this zone's last one: 0.1 + 16 × 0.2
                ' = 3.3 in the example above.
                PosXMinFirst = PosXMinFirst + (iRight + 1) * Bac.e
                MyStX = StX
            Next iZone
        End If
    End Sub
#Region "Recherche"
    ''' <summary>
    ''' Renvoie  le nombre réel de connecteurs de la dalle par ligne de plus forte pente à partir d'une position du moment réduit
    ''' </summary>
    ''' <param name="Indice">Indice de la zone</param>
    ''' <param name="xPos">Posistion x du premier ou dernier connecteur en partant du bord bord gauche ou bord droit</param>
    ''' <param name="lGauche">Détermine si la position de départ se situe par rapport au bord gauche ou bord droit</param>
    ''' <param name="Longueur">Longueur totale de  la dalle</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function NbStudInZonePosition(ByVal Indice As Integer, ByVal xPos As Double, _
                                         ByVal lGauche As Boolean, ByVal Longueur As Double) As Double
        ' Fractional connector count between a zone end and xPos: the distance over the file
        ' spacing, times the rows. When xPos covers the whole zone, ZoneNbStud is returned
        ' instead. From the left the distance runs from the zone start to xPos; from the right it
        ' runs from xPos to the zone end. Example: a zone starting at 3 m, xPos 4 m, spacing 0.25
        ' m and 2 rows give 8.
        Dim Sp As Double
        Dim i As Integer
        Dim PosMin As Double = 0.0

        If lGauche Then
            For i = 0 To Indice - 1
                PosMin = PosMin + ZonLongueur(i)
            Next i
            If xPos >= PosMin + ZonLongueur(Indice) Then 'Zone complète
                Return ZoneNbStud(Indice)
            Else
                Sp = EspacementFiles(Indice)
                Return (xPos - PosMin) / Sp * ZonNbRows(Indice)
            End If
        Else
            For i = 0 To Indice
                PosMin = PosMin + ZonLongueur(i)
            Next i
            If xPos <= PosMin - ZonLongueur(Indice) Then 'Zone complète
                Return ZoneNbStud(Indice)
            Else
                Sp = EspacementFiles(Indice)
                Return ((PosMin - xPos) / Sp) * ZonNbRows(Indice)
            End If
        End If
    End Function
    ''' <summary>
    ''' Retourne l'indice de la zone où se trouve le connecteur ou le bac dont la position 
    ''' est passé en paramètre.
    ''' </summary>
    ''' <param name="xPos">Position du connecteur ou du bac étudié à partir du bord gauche (m)</param>
    ''' <returns>Indice de la zone</returns>
    ''' <remarks></remarks>
    Public Function IndiceZoneFromPosition(ByVal xPos As Double) As Integer
        ' Walks the cumulative zone ends and returns the first zone whose end is at or beyond
        ' xPos. Later zone ends get a 1e-4 m allowance for rounding; the first does not. Example:
        ' zones of 3, 3 and 3 m put xPos 4 in zone 1 and 9.00005 in zone 2.
        Dim j As Integer = 0
        Dim lExit As Boolean
        Dim Portee As Double

        Portee = ZonLongueur(j)
        lExit = xPos <= Portee
        While Not lExit And j < nZones - 1
            j = j + 1
            Portee = Portee + ZonLongueur(j)
            lExit = xPos <= Portee + 10 ^ -4 'pour tenir compte des incertitudes d’arrondis
        End While
        ' Past the last zone a message box is shown and -1 is returned, which is not a valid index
        ' into the Zon* arrays.
        If Not lExit Then 'cela n'est jamais censé se produire!
            MsgBox(InfoACB.Titre & " [IndiceZoneFromPosition] Failure")
            Return -1
        End If
        Return j
    End Function
    ''' <summary>
    ''' Retourne le nombre total de connecteurs sur la poutre
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    ReadOnly Property NombreTotalConnecteurs() As Integer
        Get
            ' Sums whole file counts times rows over the active zones. For ribs across the beam,
            ' the result depends on ZonPosZeroStud being current.
            Dim NbR As Integer
            Dim i As Integer

            NbR = ZoneNbFilesEntier(0) * ZonNbRows(0)
            For i = 1 To nZones - 1
                NbR = NbR + ZoneNbFilesEntier(i) * ZonNbRows(i)
            Next i
            Return NbR
        End Get
    End Property
#End Region 'Recherche

#End Region


#End Region

    ''' <summary>
    ''' Draws the slab's top and bottom faces across Largeur, centred on x = 0, from hSup up to hSup
    ''' + Epaisseur. Two side lines in MyPenSep overshoot both faces by a tenth of the thickness:
    ''' 0.015 m for 0.15 m.
    ''' </summary>
    Public Sub DrawInSection(ByVal MyGr As Graphics, ByVal ParAff As strAffichage, _
                             ByVal MyPenSep As Pen, ByVal hSup As Double, ByVal Largeur As Double)
        Dim eSep As Double
        Dim LargDalle As Double
        eSep = Epaisseur / 10.0 'marge d'affichage de la dalle par rapport à la charpente
        LargDalle = Largeur / 2.0
        AddLigne(MyGr, -LargDalle, hSup + Epaisseur, LargDalle, hSup + Epaisseur, ParAff)
        AddLigne(MyGr, -LargDalle, hSup, LargDalle, hSup, ParAff)
        AddLigne(MyGr, MyPenSep, -LargDalle, hSup - eSep, -LargDalle, hSup + Epaisseur + eSep, ParAff)
        AddLigne(MyGr, MyPenSep, LargDalle, hSup - eSep, LargDalle, hSup + Epaisseur + eSep, ParAff)
    End Sub

    ''' <summary>
    ''' Design resistance of one connector in zone iZone. Coefficient returns the reduction factor
    ''' kt, or -1 when none applies (solid slab). PRd1, PRd2 and Alpha are written only for welded
    ''' studs: PRd1 is the shank term, PRd2 the concrete term, and the smaller one is returned.
    ''' Shank diameters are converted from metres to millimetres in the formulas.
    ''' </summary>
    Public Function ResistanceConnecteur(ByVal GammaVRd1 As Double, ByVal GammaVRd2 As Double, _
                                         ByVal iZone As Integer, ByRef PRd1 As Double, ByRef PRd2 As Double, _
                                         ByRef Coefficient As Double, ByRef Alpha As Double) As Double
        Coefficient = -1
        Select Case Connecteur.Type
            Case Cls_Connecteur.enu_TypeGoujons.ConnecteurHILTI
                Dim PRdHilti As Double
                ' PHiltiRd slots 0 and 1 are longitudinal and transverse in normal concrete; slots
                ' 2 and 3 are the same in lightweight concrete.
                Select Case ZonOrientationHilti(iZone)
                    Case Enu_OrientationHilti.Longitudinal
                        If Beton.lBetonLeger Then
                            PRdHilti = Connecteur.PHiltiRd(2)
                        Else
                            PRdHilti = Connecteur.PHiltiRd(0)
                        End If
                    Case Enu_OrientationHilti.Transverse
                        If Beton.lBetonLeger Then
                            PRdHilti = Connecteur.PHiltiRd(3)
                        Else
                            PRdHilti = Connecteur.PHiltiRd(1)
                        End If
                End Select

                ' Application de la pénalisation par le chapeau
                If dType = Enu_TypeDalle.DalleAvecBac Then
                    Dim hp As Double, htot As Double, bs As Double
                    hp = Bac.h
                    htot = Connecteur.Htot

                    ' bs is the mean rib width, capped at b2.
                    bs = Min(0.5F * (Bac.b1 + Bac.b2), Bac.b2)

                    Select Case Bac.SensPorteur
                        Case cls_Bac.Enu_SensPorteur.Longitudinal
                            Dim kt As Double
                            ' Pénalisation par le chapeau de la dalle
                            ' (Revue Construction Métallique n°3-1997)
                            ' PcRd = Beta * PRd0

                            If bs / hp <= 1.0 Then
                                kt = Min(1.0, 0.6F * bs / hp)
                            Else
                                kt = Min(1.0, 0.6F * bs / hp * ((htot / hp) - 1))
                            End If

                            PRdHilti = PRdHilti * kt
                            Coefficient = kt
                        Case cls_Bac.Enu_SensPorteur.Perpendiculaire
                            Dim kt As Double, np As Integer
                            ' Pénalisation par le chapeau de la dalle
                            ' (Revue Construction Métallique n°3-1997)
                            ' PcRd = Beta * PRd0

                            If ZonNbRows(iZone) = 1 Then np = 1 Else np = 2

                            If bs / hp <= 1.0 Then
                                kt = Min(1.0, 0.6F * bs / hp)
                            Else
                                ' Ribs across the beam use 0.7 / √np instead of 0.6, with np 1 for
                                ' one connector per file and 2 otherwise. The same example with np
                                ' 2 gives 0.495 × 2 × 0.583 ≈ 0.58.
                                kt = Min(1.0, 0.7F / CSng(Sqrt(np)) * bs / hp * ((htot / hp) - 1))
                            End If

                            ' Spécifique à Hilti...
                            PRdHilti = PRdHilti * kt
                            Coefficient = kt
                    End Select
                End If

                Return PRdHilti
            Case Cls_Connecteur.enu_TypeGoujons.GoujonSoude
                Dim lambda As Double 'Rapport entre l'ht du connecteur et le diamètre du stud
                lambda = Connecteur.Htot / Connecteur.PhiTige
                ' Alpha grows with the height-to-diameter ratio λ: 1 from 4 upward, 0.2 (λ + 1)
                ' between 3 and 4, and 0.8 below 3. Example: Htot 0.075 and PhiTige 0.019 give λ
                ' 3.95 and Alpha 0.99.
                If lambda >= 4 Then
                    Alpha = 1.0
                ElseIf lambda >= 3 Then
                    Alpha = 0.2 * (lambda + 1)
                Else
                    Alpha = 0.8
                End If

                Select Case dType
                    Case Enu_TypeDalle.DallePleine
                        ' Shank term: the area π d² / 4 × 0.8 × fu, with fu capped at 500.
                        ' Example: d 19 mm, fu 450 and GammaVRd1 1.25 give 283.5 × 0.8 × 450 /
                        ' 1.25 ≈ 81 650.
                        PRd1 = PI * (Connecteur.PhiTige * 1000) ^ 2 / 4.0 * 0.8 * Min(Connecteur.fu, 500) / GammaVRd1
                        PRd2 = 0.29F * Alpha * (Connecteur.PhiTige * 1000) ^ 2 * Sqrt(Beton.ResistanceCompression * Beton.ModuleSecant) / GammaVRd2
                        Return Min(PRd1, PRd2)

                    Case Enu_TypeDalle.DalleAvecBac
                        Dim hp As Double, htot As Double, bs As Double
                        hp = Bac.h
                        htot = Connecteur.Htot

                        bs = Min(0.5F * (Bac.b1 + Bac.b2), Bac.b2)

                        Select Case Bac.SensPorteur
                            Case cls_Bac.Enu_SensPorteur.Longitudinal
                                Dim kt As Double
                                ' For ribs along the beam, the stud height counted is limited to
                                ' 75 mm above the rib, and kt, capped at 1, multiplies both terms.
                                ' Example: hp 0.06, htot 0.15 and bs 0.12 give 0.6 × 2 × (0.135 /
                                ' 0.06 − 1) = 1.5, capped to 1.
                                kt = 0.6F * bs / hp * ((Min(htot, hp + 75.0F / 1000) / hp) - 1)
                                kt = Min(kt, 1.0)
                                PRd1 = CSng(PI * (Connecteur.PhiTige * 1000) ^ 2) / 4.0F * kt * 0.8F * Min(Connecteur.fu, 500) / GammaVRd1
                                PRd2 = CSng(0.29F * Alpha * (Connecteur.PhiTige * 1000) ^ 2 * Sqrt(Beton.ResistanceCompression * Beton.ModuleSecant) * kt / GammaVRd2)
                                Coefficient = kt
                                Return Min(PRd1, PRd2)
                            Case cls_Bac.Enu_SensPorteur.Perpendiculaire
                                Dim kt As Double
                                Dim t As Double, dia As Double
                                t = Bac.t
                                dia = Connecteur.PhiTige

                                ' kp caps kt and depends on the deck and the layout. A pre-punched
                                ' deck accepts diameters from 19 to 22 mm (with a 1e-5 m
                                ' allowance), with kp 0.75 for one connector per file and 0.6 for
                                ' two. Otherwise diameters up to 20 mm get 0.85 or 0.7 when the
                                ' sheet is at most 1 mm thick, and 1.0 or 0.8 when it is thicker.
                                Dim kp As Double, eps As Double = 0.00001
                                Dim np As Single
                                If ZonNbRows(iZone) = 1 Then np = 1.0 Else np = 2.0
                                If Bac.lBacPreperce Then 'Vérifier l'intervalle de stud autorisé
                                    ' For an out-of-range diameter the jump leaves kp at 0, so kt
                                    ' is at most 0 and the connector gets no positive resistance.
                                    If dia > 0.022 + eps Or dia < 0.019 - eps Then GoTo suite
                                    If np = 1 Then
                                        kp = 0.75
                                    Else
                                        kp = 0.6F
                                    End If
                                Else
                                    If dia > 0.02 + eps Then GoTo suite
                                    If np = 1 Then
                                        If t <= 1.0F / 1000 Then
                                            kp = 0.85F
                                        Else
                                            kp = 1.0
                                        End If
                                    Else
                                        If t <= 1.0F / 1000 Then
                                            kp = 0.7F
                                        Else
                                            kp = 0.8F
                                        End If
                                    End If
                                End If
suite:
                                ' Example: np 1, bs/hp 2 and htot/hp 1.5 give 0.7 × 2 × 0.5 = 0.7,
                                ' which is below kp 0.85, so kt = 0.7.
                                kt = Min(kp, 0.7F / Sqrt(np) * (bs / hp) * ((htot / hp) - 1))
                                ' Here fu is capped at 450 instead of 500.
                                PRd1 = PI * (Connecteur.PhiTige * 1000) ^ 2 / 4.0 * kt * 0.8F * Min(Connecteur.fu, 450) / GammaVRd1
                                PRd2 = 0.29F * Alpha * (Connecteur.PhiTige * 1000) ^ 2 * Sqrt(Beton.ResistanceCompression * Beton.ModuleSecant) * kt / GammaVRd2
                                Coefficient = kt
                                Return Min(PRd1, PRd2)
                        End Select
                End Select
        End Select
    End Function

    ''' <summary>
    ''' Retourne la hauteur de la partie de la dalle en contact avec la charpente participant à la justification
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function EpaisseurResistante() As Double
        ' Depth of concrete that works with the steel: the total thickness less the rib height for
        ' ribs along the beam, less Bac.Hauteur_Hpg for ribs across it, and less the plank for a
        ' slab on a plank (0.15 − 0.05 = 0.10 m).
        Select Case dType
            Case Enu_TypeDalle.DalleAvecBac
                If Bac.SensPorteur = Cls_Bac.Enu_SensPorteur.Longitudinal Then
                    Return Epaisseur - Bac.h
                Else
                    Return Epaisseur - Bac.Hauteur_Hpg
                End If
            Case Enu_TypeDalle.DallePleine
                If lPreDalle Then
                    Return Epaisseur - EpPreDalle
                Else
                    Return Epaisseur
                End If
        End Select
    End Function
    ''' <summary>
    ''' Résultat intermédiare permettant de déterminer la surface participante à la justification
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks>Pour chaque semelle</remarks>
    Public Function DistanceSemelle() As Double
        ' Companion of EpaisseurResistante. The two add up to Epaisseur for a solid slab and for
        ' ribs along the beam. For ribs across the beam, this returns Bac.h while
        ' EpaisseurResistante subtracts Bac.Hauteur_Hpg.
        Select Case dType
            Case Enu_TypeDalle.DalleAvecBac
                ' Bac est posé porteur ou dalle pleine
                Return Bac.h
            Case Enu_TypeDalle.DallePleine
                If lPreDalle Then
                    Return EpPreDalle
                Else
                    Return 0
                End If
        End Select
    End Function

    ''' <summary>
    ''' Largeur participante à partir de la largeur disponible
    ''' </summary>
    ''' <param name="LDispoG">Largeur disponible gauche</param>
    ''' <param name="LDispoD">Largeur disponible droit</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function LargeurParticipanteTranchant(ByVal LDispoG As Double, ByVal LDispoD As Double) As Double
        Dim h0 As Double
        h0 = EpaisseurResistante()
        ' Each side contributes its available width, capped at 1.5 times the resisting depth.
        ' Example: h0 0.10, LDispoG 0.5 and LDispoD 0.1 give 0.15 + 0.1 = 0.25 m.
        Return Min(LDispoG, 1.5 * h0) + Min(LDispoD, 1.5 * h0)
    End Function

End Class
