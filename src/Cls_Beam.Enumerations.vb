Imports System.Math
Imports LorlaZo.Mod_Outils
Imports LorlaZo.Mod_Declarations

Partial Public Class Cls_Beam

    Public Enum Enu_TypeDecoupe
        PoutrelleACB 'Coupe à entraxe et diamètre constants
        SmartBeam 'Coupe à Diamètre et entraxe variables
        IsolatedWebOpening 'Coupe d'ouverture avec bordure
    End Enum
    Public Enum Enu_ConfigurationHVariable
        AxeNeutreHorinzontal
        SemelleSupHorizontale
        SemelleInfHorizontale
    End Enum
    Public Enum Enu_TypeBeam As Short
        HauteurConstante = 1
        HauteurVariableMonoPente = 2
        HauteurVariableBiPente = 3
        PoutreCourbe = 4
        PoutreMixte = 5
        SmartBeam = 6
        SmartBeamMixte = 7
        LWOAcier = 8
        LWOMixte = 9
    End Enum
    Public Enum Enu_Supports
        BiAppuyee
        Console
    End Enum
    Public Enum Enu_MixteOuAcier
        Acier
        Mixte
    End Enum
    Public Enum Enu_TypeSection
        Culee
        Ouverture
        Montant
        Autre
    End Enum

#Region "FENETRE UNIQUE"
    Public Enum Enu_Bloc
        Identification
        General
        Implantation
        Cutting
        Cellule
        Dalle
        Bac
        Stud
        Concrete
        TopMemb
        BotMemb
        TopSteel
        BotSteel
        LateralRestraint
        LoadCase
        Gamma
        Combinaisons
        NewTopSteel
        NewBotSteel
        TablesInterneMV
        Options
        Hivoss
    End Enum
#End Region

    ''' <summary>
    ''' OldHauteur is used only to reposition LWO openings; the heights are recomputed from the
    ''' current sections.
    ''' </summary>
    Public Sub AdaptePoutreForNewSection(ByVal OldHauteur As Double)

        ' Defaults to erasing, so only the IsolatedWebOpening branch can keep the openings.
        Dim lEraseOuvertures As Boolean = True

        'Correction des ouvertures pour LWO
        Select Case Me.Decoupe

            Case Enu_TypeDecoupe.IsolatedWebOpening
                ' Openings are repositioned before the consistency check, so the check sees their
                ' new positions.
                RepositionneOuverturesLWO(OldHauteur)
                If SectionIsConsistentWithOpenings() Then lEraseOuvertures = False


        End Select
        If lEraseOuvertures Then Me.Ouvertures.Clear()

        'Recalage de la hauteur 

        Select Case Me.Decoupe


            Case Enu_TypeDecoupe.PoutrelleACB
                Select Case Type
                    Case 1, 4, 5

                        Dim lSectionsIdentiques As Boolean = SontProfilsIndentiques(Me.SectionSup, Me.SectionInf, Me.lNewBase)
                        Dim ParamK_Sup, ParamK_Inf, Fy_Sup, Fy_Inf, EpsNFyn, Lambda1, NrdNet02Op, HauteurMinimaleOuv As Double
                        Dim diamMin, diamMax, espMin, espMax As Double
                        ' The same value is passed to all three envelope calls below.
                        NrdNet02Op = 1
                        Fy_Sup = SectionSup.LimiteFy(Me.lNewBase)
                        Fy_Inf = SectionInf.LimiteFy(Me.lNewBase)
                        ' Takes the larger of the two yield strengths, so the smaller factor wins.
                        ' For example, max Fy 355 gives Sqrt(235/355) ≈ 0.814.
                        EpsNFyn = Sqrt(235 / Max(Fy_Sup, Fy_Inf))
                        ParamK_Sup = SectionSup.ParametreDecoupeK
                        ParamK_Inf = SectionInf.ParametreDecoupeK
                        ' Diameter, spacing and height are derived in that order, because each
                        ' later envelope call receives the earlier midpoints as fixed inputs
                        ' (True, Diametre / True, Espacement).
                        Call EnveloppeDiametre(PorteeH, lSectionsIdentiques, SectionSup, SectionInf, _
                                        False, 0, False, 0, _
                                         Enu_DefinitionEspacement.Alpha, EpsNFyn, _
                                         ParamK_Sup, ParamK_Inf, False, RayCourbe, Fy_Inf, NrdNet02Op, diamMin, diamMax)

                        ' The midpoint of the allowed range, e.g. 300 and 400 give 350.
                        Diametre = (diamMin + diamMax) / 2
                        Call EnveloppeEntraxe(PorteeH, lSectionsIdentiques, SectionSup, SectionInf, _
                                                True, Diametre, False, 0, _
                                                 EpsNFyn, ParamK_Sup, ParamK_Inf, False, 0, _
                                                  Fy_Inf, NrdNet02Op, espMin, espMax)
                        Espacement = (espMin + espMax) / 2
                        Dim htYmin, htYmax, htMin As Double

                        Call EnveloppeHauteur(PorteeH, lSectionsIdentiques, SectionSup, SectionInf, _
                                              True, Diametre, True, Espacement, _
                                              Enu_DefinitionEspacement.Spacing, EpsNFyn, ParamK_Sup, _
                                              ParamK_Inf, False, 0, _
                                              Fy_Inf, NrdNet02Op, htYmin, htYmax)
                        ' Midpoint of the height envelope, found with the diameter and spacing
                        ' chosen above.
                        htMin = (htYmin + htYmax) / 2
                        Dim dhmin, HMembrureSup, HMembrureInf As Double
                        ' The extra height is split evenly over both chords, so HMembrureSup +
                        ' HMembrureInf always equals htMin. With both Ht = 400 and htMin = 560,
                        ' dhmin = 160, each chord is 280 and the total is 560.
                        dhmin = htMin - (SectionSup.Ht + SectionInf.Ht) / 2
                        HMembrureSup = SectionSup.Ht / 2 + dhmin / 2
                        HMembrureInf = SectionInf.Ht / 2 + dhmin / 2
                        HMembInfOri = HMembrureInf
                        HMembInfExt = HMembrureInf
                        HMembSupOri = HMembrureSup
                        HMembSupExt = HMembrureSup
                        HauteurOri = HMembrureSup + HMembrureInf
                        HauteurExt = HMembrureSup + HMembrureInf
                        ' Called only after all heights are assigned.
                        MAJ_RayonMinimalCourbure()
                    Case 2
                        ' The chord is the flange plus root radius plus a fraction of the clear
                        ' web depth (Ht - 2Rc - 2Tf), using only SectionSup. With Ht 400, Tf 15,
                        ' Rc 20, the clear depth is 330. The 3/4 fraction gives 282.5 (total 565),
                        ' and 3/5 gives 233 (total 466). So here Ori is the deeper end.
                        Me.HMembInfOri = Me.SectionSup.Tf + Me.SectionSup.Rc + 3 / 4 * (Me.SectionSup.Ht - 2 * Me.SectionSup.Rc - 2 * Me.SectionSup.Tf)
                        Me.HMembInfExt = Me.SectionSup.Tf + Me.SectionSup.Rc + 3 / 5 * (Me.SectionSup.Ht - 2 * Me.SectionSup.Rc - 2 * Me.SectionSup.Tf)
                        Me.HauteurOri = 2 * Me.HMembInfOri
                        Me.HauteurExt = 2 * Me.HMembInfExt
                        ' Called after the lower chords and totals are set; the upper chord fields
                        ' are not assigned directly in this case.
                        MiseAJour_HMembrurePoutreHauteurVariable(Me)
                    Case 3
                        ' Mirror of case 2 with the fractions swapped, so the Ext end is the
                        ' deeper one.
                        Me.HMembInfOri = Me.SectionSup.Tf + Me.SectionSup.Rc + 3 / 5 * (Me.SectionSup.Ht - 2 * Me.SectionSup.Rc - 2 * Me.SectionSup.Tf)
                        Me.HMembInfExt = Me.SectionSup.Tf + Me.SectionSup.Rc + 3 / 4 * (Me.SectionSup.Ht - 2 * Me.SectionSup.Rc - 2 * Me.SectionSup.Tf)
                        Me.HauteurOri = 2 * Me.HMembInfOri
                        Me.HauteurExt = 2 * Me.HMembInfExt
                        MiseAJour_HMembrurePoutreHauteurVariable(Me)
                End Select
            ' The height stays that of the uncut SectionSup, split evenly between the chords;
            ' SectionInf is not consulted.
            Case Cls_Beam.Enu_TypeDecoupe.SmartBeam, Cls_Beam.Enu_TypeDecoupe.IsolatedWebOpening
                Me.HauteurOri = Me.SectionSup.Ht
                Me.HauteurExt = Me.SectionSup.Ht
                Me.HMembInfOri = Me.SectionSup.Ht / 2
                Me.HMembInfExt = Me.SectionSup.Ht / 2
                Me.HMembSupOri = Me.SectionSup.Ht / 2
                Me.HMembSupExt = Me.SectionSup.Ht / 2

        End Select

    End Sub

End Class
