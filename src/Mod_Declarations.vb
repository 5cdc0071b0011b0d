Imports VB = Microsoft.VisualBasic
Imports System.Math
Imports System.Drawing
Imports System.Drawing.Color
Imports System.Drawing.Brush
Imports System.Drawing.Drawing2D

''' <summary>
''' Every member of a Module is shared and reachable by name anywhere in the namespace without
''' qualification. Field initialisers run once, in the order they are written, so a field that reads
''' another field must stay below it.
''' </summary>
Public Module Mod_Declarations

#Region "Declarations pour géometrie ACB"

#Region "Enumerations"

    ''' <summary>
    ''' Members are numbered from 0 in declaration order, so Synthese is 0. Inserting a member
    ''' renumbers the ones after it. InfoACB.DetailNDC is never initialised here, so it starts at
    ''' Synthese.
    ''' </summary>
    Public Enum Enum_NiveauDetailNDC
        Synthese                'Note de calcul synthétique
        Complete                'Note de calcul complète
        Detaillee               'Note de calcul détaillée
        UltraSynthese           'Note de calcul ultra succinte (csmd)
        DessinPoutre            'Note de calcul avec Dessin de la poutre
    End Enum

    ''' <summary>
    ''' The first member, MontantsEgaux, is the zero value, so it is what an unassigned field of
    ''' this type holds.
    ''' </summary>
    Public Enum Enu_MontantExtremites
        MontantsEgaux           'Les montants à l'extrémité gauche et à l'extrémité droite sont égaux
        MontantOrigineImpose    'Le montant minimum à posistionner à l'extrémité gauche de la poutre ('ocMOG')
        MontantExtremiteImpose  'Le montant minimum à posistionner à l'extrémité droitede la poutre ('ocMED')
    End Enum

    ''' <summary>
    ''' Chooses which quantity defines the opening layout. Spacing is 0, so an unset field of this
    ''' type means Spacing.
    ''' </summary>
    Public Enum Enu_DefinitionEspacement
        Spacing             'Espacement
        WebPost             'Montant
        Alpha               'Alpha
    End Enum

    ''' <summary>
    ''' OptionsDataBase.ChoiceSteel holds a value of this type. Since OptionsDataBase is not
    ''' initialised here, that field starts at BaseSteelOnly, the zero member, until it is assigned.
    ''' </summary>
    Public Enum EnuChoiceAcier
        BaseSteelOnly
        StandardSteelOnly
        BaseAndStandardSteels
        BaseIfNoStandardSteel
        AllSteel
    End Enum

    ''' <summary>
    ''' Annuler, Nulle, Precedent and Suivant sit in the same numbering as the window names. Annuler
    ''' is therefore 0 and Nulle is 1, and iComWnd compares against these values.
    ''' </summary>
    Public Enum Enu_Fenetre
        Annuler
        Nulle
        Precedent
        Suivant
        Initialisation
        Cellules
        Chargement
        CoefficientsPartiels
        CoefficientsPartielsParDefaut
        Combinaisons
        Dalle
        Decoupe
        GeometrieW
        Identification
        Implantation
        MaintienLateral
        NormeAcierDefaut
        OuverturesOblongues
        Section
        TypePoutre
        DecoupeHConstante
        DecoupeHVariable
        ReductionsImposees
        VibrationsHivoss
        NouvelleVersion
        Configuration
    End Enum

    ''' <summary>
    ''' Lists the kinds of quantity a value can have. Each kind pairs with one of the unit tables
    ''' below (length, force, pressure), or with none for SansDimension.
    ''' </summary>
    Public Enum Enu_TypeVariable
        AireDimension
        AireLongueurNDC
        AireCM2
        Dimension
        DimensionNDC
        Longueur
        LongueurNDC
        Millimetres
        Force
        ForceLineique
        ForceSurfacique
        Pression
        KiloNewton
        Moment
        InertieCM4
        InertieWCM6
        ModuleInertieCM3
        SansDimension
        Frequence
    End Enum

    ''' <summary>
    ''' Used as the key type of ClePos, which is declared empty and filled elsewhere.
    ''' </summary>
    Public Enum PositionTexteInCell
        Centre
        Gauche
        Droite
    End Enum

#End Region

#Region "Fenêtre en cours et couleurs"
    ''' <summary>
    ''' Set explicitly to Nulle. Without the initialiser it would start at Annuler, the zero member
    ''' of Enu_Fenetre.
    ''' </summary>
    Public iComWnd As Enu_Fenetre = Enu_Fenetre.Nulle

    ''' <summary>
    ''' Each Cls_Couleurs here is a separate instance built from a system colour. Changing one entry
    ''' leaves the others alone.
    ''' </summary>
    Public ColorBeamSup As New Cls_Couleurs(Color.DarkBlue)
    Public ColorBeamInf As New Cls_Couleurs(Color.DarkRed)
    Public ColorOuverture As New Cls_Couleurs(Color.White)
    Public ColorDalle As New Cls_Couleurs(Color.DarkSlateGray)
    Public ColorPreDalle As New Cls_Couleurs(Color.DarkGray)
    Public ColorRing As New Cls_Couleurs(Color.Gray)
    Public ColorFilled As New Cls_Couleurs(Color.Gray)
    Public ColorSupport As New Cls_Couleurs(Color.Green)
    Public ColorSectionSinguliere As New Cls_Couleurs(Color.BurlyWood)
    Public ColorError As New Cls_Couleurs(Color.Red)
    Public ColorOK As New Cls_Couleurs(Color.Black)
    Public ColorSelectedCell As New Cls_Couleurs(Color.DarkOrange)
    Public ColorCotation As New Cls_Couleurs(Color.DarkCyan)
    Public ColorModifie As New Cls_Couleurs(Color.Blue)
    Public ColorNormal As New Cls_Couleurs(Color.Black)
    Public ColorDiagMoment As New Cls_Couleurs(Color.DarkOrange)
    Public ColorDiagTranchant As New Cls_Couleurs(Color.DarkGreen)
    Public ColorDiagNormal As New Cls_Couleurs(Color.DarkMagenta)
    Public ColorFixe As New Cls_Couleurs(Color.LightGray)

    ''' <summary>
    ''' Fixed RGB palette. Three of its entries become the default beam and support colours below.
    ''' </summary>
    Public OrangeAM As Color = Color.FromArgb(255, 65, 10)
    Public GrisFonceAM As Color = Color.FromArgb(105, 105, 105)
    Public GrayAM As Color = Color.FromArgb(197, 188, 164)
    Public PaleGrayAM As Color = Color.FromArgb(220, 212, 194)
    Public PurpleAM As Color = Color.FromArgb(134, 95, 127)
    Public BlueAM As Color = Color.FromArgb(92, 127, 146)
    Public LightBlueAM As Color = Color.FromArgb(157, 177, 201)
    Public LightGreenAM As Color = Color.FromArgb(186, 196, 140)
    Public GreenAM As Color = Color.FromArgb(112, 164, 137)
    Public TamAM As Color = Color.FromArgb(200, 143, 66)

    ''' <summary>
    ''' These defaults read palette fields declared just above, which is why they must stay below
    ''' them. They differ from the starting colours of ColorBeamSup, ColorBeamInf and ColorSupport
    ''' (DarkBlue, DarkRed, Green).
    ''' </summary>
    Public ColorBeamSupDefaut As Color = PurpleAM
    Public ColorBeamInfDefaut As Color = BlueAM
    Public ColorSupportDefaut As Color = TamAM
#End Region

#Region "Donnnées Calcul ACB"
    'Masses Volumiques
    Public NormeAcier As Cls_Acier.Enu_NormeAcier = Cls_Acier.Enu_NormeAcier.EN1993_1_1
    ''' <summary>
    ''' Density is a Decimal while G is a Single, so combining them needs a conversion. One cubic
    ''' metre of steel weighs 7850 × 9.81 = 77008.5, about 77 kN.
    ''' </summary>
    Public RHOACIER As Decimal = 7850D
    Public G As Single = 9.81F
    Public Const EYOUNG As Single = 210000
    Public Const NUPOISSON As Single = 0.3
    ''' <summary>
    ''' Equals EYOUNG / (2 × (1 + NUPOISSON)) = 210000 / 2.6 ≈ 80769.23. It is a typed literal, not
    ''' a formula, so changing EYOUNG or NUPOISSON does not update it.
    ''' </summary>
    Public GSHEAR As Single = 80769.234F
    Public Const NUBETON As Single = 0.2
    ''' <summary>
    ''' A very large finite value. It is a Double, so arithmetic on it stays finite, unlike
    ''' Double.PositiveInfinity.
    ''' </summary>
    Public Const INFINI As Double = 100000000000.0
    ''' <summary>
    ''' Example from the formula above: for fy = 355, Sqrt(235/355) ≈ 0.8136, and multiplying by
    ''' 0.85 gives about 0.692.
    ''' </summary>
    Public Const REDUCTIONEPSILONFIRE As Double = 0.85          'dans le calcul thermique de la section acier définition d'un epsilon_anal_incendie = 0.85 * Sqrt(235/fy)

#End Region

#Region "Données Interface ACB"
    ''' <summary>
    ''' Mutable numeric coefficient with no derivation shown. Any change applies program-wide.
    ''' </summary>
    Public COEFZGCONGES As Double = 0.22336793894575213
    'Polices à utiliser sur écran
    Private Const TAILLEPOLICEECRAN = 7
    ''' <summary>
    ''' The constants are typed by inference. Both fonts below use the same face and size but are
    ''' separate Font objects.
    ''' </summary>
    Private Const POLICEECRAN = "Arial"
    'Polices à utiliser sur écran
    Public MyFontNormal As New Drawing.Font(POLICEECRAN, TAILLEPOLICEECRAN)
    Public MyFontCotation As New Drawing.Font(POLICEECRAN, TAILLEPOLICEECRAN)
    ''' <summary>
    ''' The brush and pen read ColorCotation when the module is first initialised, so ColorCotation
    ''' must stay declared above them. Reassigning ColorCotation later does not rebuild these
    ''' objects.
    ''' </summary>
    Public MyPenBrushCotation As New SolidBrush(ColorCotation.Couleur)
    Public MyPenCotation As New Pen(ColorCotation.Couleur)


    '--> Le tableau des poutres
    Public tabPoutres As New List(Of Cls_Beam)
    ''' <summary>
    ''' Index into tabPoutres. The list starts empty, so index 0 names no beam until one is added,
    ''' and reading tabPoutres(0) before then raises an out-of-range exception.
    ''' </summary>
    Public iPoutreEnCours As Int32 = 0
    ''' <summary>
    ''' Holds a second beam index next to the current one. Both start at 0.
    ''' </summary>
    Public iPoutreEnCoursPrev As Int32 = 0
    Public lEnCoursModifie As Boolean = False
    '--> Vérification versions Web
    Public lControlWebVersion As Boolean = True
    Public lControlWebFichier As Boolean = True

    '------> Nom des fichiers *.acb
    Public varACBFirm As String = ""
    Public varACBUserName As String = ""

    '------> Mode de conception (1 : Dimensionnement (complet) - 2 : Vérification (ELS+ELU) - 3 : Check Elus (ELU))
    Public ModeConception As Integer = MyConst.MODECALCUL
#End Region

#Region "Données de sortie pour les Notes de Calcul"

    '--> Dictionnaires contenant les messages de la note de calcul
    Public BlocMessage As New Dictionary(Of String, String)
    ''' <summary>
    ''' Both dictionaries are keyed by string. Using Add with a key already present throws, while
    ''' assigning through the indexer replaces the entry.
    ''' </summary>
    Public BlocCourant As New Dictionary(Of String, String)

    '--> Nuance et série d'acier par défaut
    Public GRADEDEFAULT As String = "S355"
    ''' <summary>
    ''' Default grade and deck names as plain strings. Nothing here checks them against the steel or
    ''' deck databases.
    ''' </summary>
    Public BACDEFAUT As String = "Cofraplus_60"

    ''' <summary>
    ''' Four parallel arrays indexed by the same unit number (0 = m, 1 = cm, 2 = mm). Each factor is
    ''' the size of one unit in metres. For example, 250 cm × 0.01 = 2.5 m, shown with format "0.00"
    ''' as a length in metres. Adding a unit means extending all the arrays together.
    ''' </summary>
    Public tabUnitLongueur() As String = {"m", "cm", "mm"}
    Public kUnitLongueur() As Double = {1.0, 0.01, 0.001}
    Public fmtUnitLongueur() As String = {"0.00", "0.0", "0."}
    Public fmtUnitDimensions() As String = {"0.000", "0.00", "0.0"}
    ''' <summary>
    ''' Screen and report (NDC) units are chosen separately. Lengths default to metres and
    ''' dimensions to millimetres, as the index constants below spell out.
    ''' </summary>
    Public indUnitLongueur As Int16 = 0                         'mètre
    Public indUnitDimensions As Int16 = 2                       'mm
    Public indUnitNDCLongueur As Int16 = 0                      'mètre
    Public indUnitNDCDimensions As Int16 = 2                    'mm
    Public Const indUnitMILLIMETRE As Int16 = 2
    Public Const indUnitCENTIMETRE As Int16 = 1
    Public Const indUnitMETRE As Int16 = 0

    Public tabUnitForces() As String = {"kN", "daN", "N"}
    ''' <summary>
    ''' The daN factor reuses the constant RATIOHAUTEURPROFILEMAXIDEFAUT, which is 10.0, so the
    ''' factors read {1000, 10, 1} newtons per unit. Changing that ratio constant would also change
    ''' this table.
    ''' </summary>
    Public kUnitForces() As Double = {1000.0, RATIOHAUTEURPROFILEMAXIDEFAUT, 1.0}
    Public fmtUnitForces() As String = {"0.00", "0.0", "0."}
    Public indUnitForces As Int16 = 0                           'kN
    Public Const indUnitKILONEWTON As Int16 = 0
    Public Const indUnitNEWTON As Int16 = 2

    Public tabUnitPression() As String = {"MPa", "daN/cm2"}
    ''' <summary>
    ''' The daN/cm2 entry also takes its value, 10.0, from RATIOHAUTEURPROFILEMAXIDEFAUT. The MPa
    ''' entry is 1.0.
    ''' </summary>
    Public kUnitPression() As Double = {1.0, RATIOHAUTEURPROFILEMAXIDEFAUT}
    Public indUnitPression As Int16 = 0                         'MPa
    Public fmtUnitPression() As String = {"0.", "0."}       'MPa
    ''' <summary>
    ''' One megapascal is 1 000 000 pascals.
    ''' </summary>
    Public Const kConvMPaPa As Double = 1000000.0

    Public Const indUnitNEWTONMETRE As Int16 = 0                'N.m
    ''' <summary>
    ''' Same value as kUnitLongueur(indUnitMILLIMETRE), one millimetre in metres.
    ''' </summary>
    Public Const UN_MILLIMETRE As Double = 0.001


    ''' <summary>
    ''' Two-level lookup: an outer string key gives an inner dictionary, whose string keys give
    ''' Cls_Section objects. It starts empty.
    ''' </summary>
    Public Catalogue As New Dictionary(Of String, Dictionary(Of String, Cls_Section))

    '--> Note de Calcul
    Public Const RAPPORTA4 As Single = 1.4142857
    ''' <summary>
    ''' Declared without New, so it is Nothing until some code creates the report.
    ''' </summary>
    Public MyNote As Cls_Rapport

    ''' <summary>
    ''' Starts empty. Reading a position that was never added throws KeyNotFoundException.
    ''' </summary>
    Public ClePos As New Dictionary(Of PositionTexteInCell, String)
    '-->
    Public TaillePoliceLegendeNDC As Integer


    '-->
    Public Const PrintPDFName = "Microsoft Print to PDF"                    'Impression en PDF possible dès la version Windows 10

#End Region

#End Region

#Region "Définition des chemins des fichiers et répertoires"

    ''' <summary>
    ''' Fixed name pieces used to build file names: the root name, the file extension without its
    ''' dot, and the short title.
    ''' </summary>
    Public Const RACINE As String = "LorlaZo"
    Public Const EXTENSION As String = "acb"
    Public Const ABBRACB As String = "ACB+"
    ''' <summary>
    ''' Base names of the profile and steel database files. ExtensionDataBase below supplies ".bdb",
    ''' with its leading dot.
    ''' </summary>
    Public Const ROOTFILEPROFILES As String = "AM_HRProfiles"
    Public Const ROOTFILESTEELS As String = "AM_HRSteels"

    Public lPOM As Boolean = True

    ''' <summary>
    ''' Fixed two-letter code, kept next to LangueJuridique, which starts as an empty string.
    ''' </summary>
    Public Const AbbrEnglish As String = "EN"
    Public LangueJuridique As String = ""
    Public lAskModifLangue As Boolean = False

    Public Const ExtensionDataBase As String = ".bdb"
    ''' <summary>
    ''' Suffix that marks database file variants, as in the SectionsNewWeb and SteelsNewWeb file
    ''' names.
    ''' </summary>
    Public Const SUFFIXEWEB As String = "WEB"

    ''' <summary>
    ''' Folder paths for the program. lWorkDefaut is a flag stored alongside them. Every string is
    ''' Nothing until assigned.
    ''' </summary>
    Public Structure strucRepLogiciel

        Public Config As String
        Public Installation As String
        Public WorkData As String
        Public WorkDataDefault As String
        Public BimTemp As String
        Public DataBase As String
        Public lWorkDefaut As Boolean

    End Structure

    ''' <summary>
    ''' File paths for the program. The trailing comments show the expected file names, where ?
    ''' stands for variable characters.
    ''' </summary>
    Public Structure strucFilesLogiciel

        Public INI As String                            'LorlaZo.ini
        Public Bacs As String                           'Bacs.mdb
        Public BacsPerso As String                      'BacsUser.mdb
        Public Bim As String                            'LorlaZo.bim
        Public Help As String                           'LorlaZo.chm                    'Modif 10/06/13
        Public Hilti As String                          'Hilti.mdb
        Public HiltiPerso As String                     'HiltiUser.mdb
        Public Langue As String                         'LorlaZo&???.lng
        Public Note As String                           'Note?????.rtf"
        Public MemFile As String                        'EditeurCouleurMemoire.txt"
        Public Sections As String                       'LorlaZo.sdb      Format 2 (old)
        Public SectionsNew As String                    'LorlaZo_HRProfiles.bdb Format 9 (new)     'Ajout 21/02/17
        Public SteelsNew As String                      'LorlaZo_HRSteels.bdb Format 9 (new)    'Ajout 05/01/2018
        Public SectionsNewIns As String                 'LorlaZo_HRProfiles_??_????.bdb Format 9 (nouvelle version Install)     'Ajout 05/11/18
        Public SectionsNewWeb As String                 'LorlaZo_HRProfiles_??_????WEB.bdb Format 9 (nouvelle version Web)     'Ajout 05/11/18
        Public SteelsNewIns As String                   'LorlaZo_HRSteels_??_????.bdb Format 9 (nouvelle version Install)     'Ajout 05/01/2018
        Public SteelsNewWeb As String                   'LorlaZo_HRSteels_??_????WEB.bdb Format 9 (nouvelle version Web)     'Ajout 05/01/2018
        Public Studs As String                          'studbase.mdb                   'Ajout 20/06/2016
        Public StudsPerso As String                     'studbaseUser.mdb               'Ajout 20/06/2016
        Public InstructionTable As String               'LorlaZoInstruction.Table    'Ajout 22/01/2018
        Public LogoNdC As String                        'LogoNdC.jpg                'Ajout 05/06/18

    End Structure

    ''' <summary>
    ''' User and session information. Its enum field DetailNDC defaults to Synthese.
    ''' </summary>
    Public Structure strucInfoLogiciel
        Public Langue As String
        Public lExpert As Boolean
        Public lSmartBeam As Boolean
        Public Racine As String
        Public Titre As String
        Public User As String
        Public Societe As String
        Public LangueNote As String
        Public SectionWeb As Boolean
        Public DetailNDC As Enum_NiveauDetailNDC
        Public lAffBOFile As Boolean
        Public lAddCustomLogo As Boolean
        Public lLWOavailable As Boolean
        Public lCenterParent As Boolean
    End Structure

    Public Structure strucVersionLogiciel
        Public DataSection As Int32
        Public FormatSection As Int32
        Public NewDtBFormat As Int16
        Public Principal As Int32
        Public Secondaire As Int32
        Public Revision As Int32
        Public Beta As Int32
        Public Titre As String
        Public Copyright As String
    End Structure

#End Region

#Region "Bases de données profils et aciers"

    ''' <summary>
    ''' Identifies one database release by year, index and format number.
    ''' </summary>
    Public Structure strucVersionDtB
        Public Year As Int32
        Public Indice As Int32
        Public Format As Int16
    End Structure

    ''' <summary>
    ''' Database display options. It contains two nested strucVersionDtB values, one for profiles
    ''' and one for steels, and these are copied whenever the structure is copied.
    ''' </summary>
    Public Structure strucOptionsDataBase
        Public lNewBase As Boolean
        Public FiltreSoft As String
        Public lSoftLimited As Boolean
        Public lShowSteelAvailOnly As Boolean
        Public ChoiceSteel As EnuChoiceAcier
        Public lNoSteelLowThick As Boolean
        Public lSaveConfig As Boolean
        Public VersionBaseProfiles As strucVersionDtB
        Public VersionBaseAciers As strucVersionDtB
        Public lShowEC3 As Boolean
    End Structure

    ''' <summary>
    ''' The profile dictionary is a reference field. It is Nothing until created, and copying the
    ''' structure shares the same dictionary rather than duplicating it.
    ''' </summary>
    Public Structure strucGamme
        Public nbProfiles As Int32
        Public Profiles As Dictionary(Of String, Cls_SectionNew)
    End Structure

    ''' <summary>
    ''' The array fields are Nothing until dimensioned. Delivery is an array of lists, so each slot
    ''' also needs its own New List. Series and CorIndStd keep the shared-reference behaviour
    ''' described above.
    ''' </summary>
    Public Structure strucCatalogue
        Public nbGammes As Int32
        Public nbSoft As Int32
        Public nbDelivery As Int32
        Public nbStandard As Int32
        Public IndexStand() As Int16
        Public NormStd() As String
        Public SoftLab() As String
        Public IndSoft As Int32
        Public Series As Dictionary(Of String, strucGamme)
        Public CorIndStd As Dictionary(Of Int16, Int16)
        Public Langues As List(Of String)
        Public Delivery() As List(Of String)
    End Structure

    ''' <summary>
    ''' The Plages list is Nothing in a fresh value of this structure.
    ''' </summary>
    Public Structure strucReduction
        Public Plages As List(Of strucPlage)
        Public EpMax As Double
        Public StIndex As Int16
        Public iBase As Int16
    End Structure

    ''' <summary>
    ''' Steel data nests four levels deep: grades by name, then qualities by name, then reduction
    ''' curves by name, then a strucReduction holding ranges and a thickness limit.
    ''' </summary>
    Public Structure strucQualite
        Public ReductionCurv As Dictionary(Of String, strucReduction)
    End Structure

    Public Structure strucGrade
        Public Qualites As Dictionary(Of String, strucQualite)
    End Structure

    Public Structure strucBaseAciers
        Public Grades As Dictionary(Of String, strucGrade)
        Public nbAciersBase As Int32
        Public nbSteels As Int32
        Public nbAciersStandard As Dictionary(Of Int16, Int32)
        Public nbStds As Int32
        Public IndexStd As List(Of Int32)
        Public NormeStd As List(Of String)
    End Structure

#End Region

#Region "Modules de calcul"

    ''' <summary>
    ''' Holds coefficients for a steel module and its width, plus the dG and dB values.
    ''' </summary>
    Public Structure strucModuleC
        Public iSMontant As Int32
        Public iSOuverture As Int32
        Public CoefTeBend As Double
        Public CoefTeAxial As Double
        Public CoefTeShear As Double
        Public CoefWebPost As Double
        Public Largeur As Double
        Public dG As Double
        Public dB As Double
    End Structure

    ''' <summary>
    ''' Composite counterpart of strucModuleC. Axial is split into Sup and Inf, and slab, connection
    ''' and k factors are added.
    ''' </summary>
    Public Structure strucModuleCMixte
        Public iSMontant As Int32
        Public iSOuverture As Int32
        Public CoefTeBend As Double
        Public CoefTeAxialSup As Double
        Public CoefTeAxialInf As Double
        Public CoefTeShear As Double
        Public CoefWebPost As Double
        Public CoefSlabBend As Double
        Public CoefSlabAxial As Double
        Public CoefSlabShear As Double
        Public CoefConnexion As Double
        Public Largeur As Double
        Public kDalle As Double
        Public kNmSup As Double
        Public kNmInf As Double
        Public kNmDal As Double
    End Structure

    ''' <summary>
    ''' strucModuleP and strucModulePMixte have the same fields but are distinct types. Moving data
    ''' between them means copying each field.
    ''' </summary>
    Public Structure strucModuleP
        Public CoefBend As Double
        Public iSGauche As Int32
        Public iSDroite As Int32
        Public iSCentre As Int32
    End Structure

    Public Structure strucModulePMixte
        Public CoefBend As Double
        Public iSGauche As Int32
        Public iSDroite As Int32
        Public iSCentre As Int32
    End Structure

    ''' <summary>
    ''' Like strucModuleC, but it holds two indices, iSGauche and iSDroite, in place of iSMontant
    ''' and iSOuverture.
    ''' </summary>
    Public Structure strucModuleX
        Public iSGauche As Int32
        Public iSDroite As Int32
        Public CoefTeBend As Double
        Public CoefTeAxial As Double
        Public CoefTeShear As Double
        Public CoefWebPost As Double
        Public Largeur As Double
        Public dG As Double
        Public dB As Double
    End Structure

    ''' <summary>
    ''' Composite counterpart of strucModuleX. Every slab, k and moment factor comes as a G/D pair,
    ''' one value for each side.
    ''' </summary>
    Public Structure strucModuleXMixte
        Public iSGauche As Int32
        Public iSDroite As Int32
        Public CoefTeBend As Double
        Public CoefTeAxialSup As Double
        Public CoefTeAxialInf As Double
        Public CoefTeShear As Double
        Public CoefWebPost As Double
        Public CoefSlabBendG As Double
        Public CoefSlabBendD As Double
        Public CoefSlabAxialG As Double
        Public CoefSlabAxialD As Double
        Public CoefSlabShearG As Double
        Public CoefSlabShearD As Double
        Public CoefConnexion As Double
        Public Largeur As Double
        Public kDalleG As Double
        Public kDalleD As Double
        Public kNmSupG As Double
        Public kNmSupD As Double
        Public kNmInfG As Double
        Public kNmInfD As Double
        Public kNmDalG As Double
        Public kNmDalD As Double
    End Structure

#End Region

#Region "Options"

#Region "Structures"

    'Structure qui permet de retenir les dimensions et l'emplacement du formulaire dans l'écran
    Public Structure strucOptionsEditeur
        ''' <summary>
        ''' Form size and position, stored so the window can be restored. The comment above gives
        ''' the purpose.
        ''' </summary>
        Public WidthForm As Int32
        Public HeightForm As Int32
        Public LocationForm As Point
        Public lNavPane As Boolean
        Public WidthNavPane As Int32
        Public lMaximised As Boolean            'Ajout 11/05/2017
        Public ZoomValue As Int32               'Ajout 29/06/19
    End Structure

    Public Structure strucOptionsLogiciel
        Public lTranchantDalleEN As Boolean
        Public lAddShrink As Boolean
        Public lNoS235 As Boolean
        Public lMinDegConnexion As Boolean
        Public lImposeReduction As Boolean
        Public ImposedTemp As Double
        Public lClasses2005 As Boolean
        Public EtaShearBuckling As Double                               'v1.0.3.1
        Public lLWOfullcheckChordBuckling As Boolean                    'v1.0.3.2
        Public ShearOpenDeflectionMethod As Enu_ShearOpenDeflectionMethod           '1.0.3.4
        Public ShearOpenDefSimple As Double                              '1.0.3.4
        Public UniformMomentFactor As Double
        Public lNewBaseBacs As Boolean
        Public lHiVossDispo As Boolean
    End Structure

    ''' <summary>
    ''' Remembers one Int32 index for each window or dialog listed. All start at 0.
    ''' </summary>
    Public Structure strucLastIndexW
        'Ajout 16/06/18
        Public CrossSection As Int32
        Public Dalle As Int32
        Public DecoupeHVariable As Int32
        Public DecoupeHConstante As Int32
        Public Charges As Int32
        Public Combinaisons As Int32
        Public Configuration As Int32
        Public Gamma As Int32
        Public ConfigurationNEW As Int32    'Ajout 06/02/2018
        Public OptionsCAL As Int32          'Ajout 06/02/2018
    End Structure

    ''' <summary>
    ''' Each check pairs an on/off flag with its threshold, and the matching *DEFAUT constants below
    ''' give the default values. LimitesACB is not initialised here, so until filled every flag is
    ''' False and every limit is 0.
    ''' </summary>
    Public Structure struc_LimitesACB
        Public lCritere_90_Tw As Boolean
        Public ValCrit90TW As Double
        Public lCritere_Ht_Sur_A0 As Boolean
        Public ValCrit7HtsurA0MINI As Double
        Public ValCrit7HtsurA0MAXI As Double
        Public lCritere_HauteurProfile As Boolean
        Public HauteurProfileMINI As Double
        Public lCritere_RatioAireSemelles As Boolean
        Public RatioAireSemellesMAXI As Double
        Public lCritere_RatioHauteurProfile As Boolean
        Public RatioHauteurProfileMAXI As Double
        Public RatioOuverturesReboucheesMAXI As Double
        Public NombreOuverturesMini As Int32
        Public lCritere_ElancementAme As Boolean
        Public ElancementAme As Double
        Public RatioLTBCourbe As Double
    End Structure

    ''' <summary>
    ''' Limits for isolated and widely spaced openings, with separate fields for circular and
    ''' rectangular shapes and for steel and composite, stiffened and unstiffened cases.
    ''' </summary>
    Public Structure struc_LimitesLWO
        Public RatioMaxAsurHCirculaire As Double
        Public RatioMaxAsurHRectangulaire As Double
        Public DistanceSemelleMin As Double
        Public DistanceCongeMin As Double
        Public lAlsoApplyRect As Boolean
        Public AspectRatioMaxRectAcier As Double
        Public AspectRatioMaxRectMixte As Double
        Public AspectRatioMaxRectAcierRaidie As Double
        Public AspectRatioMaxRectMixteRaidie As Double
        Public DimensionOuvMini As Double
        Public RatioHTeSurARectMin As Double
        Public RatioHTeSurHRectMin As Double
        Public RatioHTeSurARectMinRaidieAcier As Double
        Public RatioHTeSurARectMinRaidieMixte As Double
        Public LargeurMontantMin As Double
        Public LargeurEndMontantMin As Double
        Public WendSurA0MinCirculaire As Double
        Public WendSurA0MinRectangulaire As Double
        Public WendSurH0MinRectangulaire As Double
        Public MontantCircIsolated As Double
        Public MontantCircCloselyAcier As Double
        Public MontantCircCloselyMixte As Double
        Public MontantRectIsolatedH As Double
        Public MontantRectIsolatedA As Double
        Public MontantRectClosely As Double
        Public MontantRectCircH As Double
        Public MontantRectCircA As Double
    End Structure

#End Region

#Region "Variables"
    ''' <summary>
    ''' These module fields are structures, which are value types. Reading one into a local variable
    ''' makes a copy, so changes must be written to the field itself to be seen program-wide.
    ''' </summary>
    Public OptionsEditeur As strucOptionsEditeur
    Public RepACB As strucRepLogiciel
    Public FileACB As strucFilesLogiciel
    Public InfoACB As strucInfoLogiciel
    Public VersionACB As strucVersionLogiciel
    Public OptionsDataBase As strucOptionsDataBase
    Public OptionsLogiciel As strucOptionsLogiciel

    Public Const ETASHEARBUCKLINGDEFAULT As Double = 1.2
    Public Const LHIVOSSDISPODEFAUT As Boolean = False

    Public LastIndexWindow As strucLastIndexW

    ''' <summary>
    ''' GammaFactors and GammaFactorsDefaut are two independent copies. Assigning one to the other
    ''' copies the fields, not a reference.
    ''' </summary>
    Public GammaFactors As strucCoefficientsPartiels
    Public GammaFactorsDefaut As strucCoefficientsPartiels

    Public Const PSI0RACINE As Double = 0.7
    Public Const PSI1RACINE As Double = 0.5
    Public Const PSI2RACINE As Double = 0.3
    ''' <summary>
    ''' Psi1DefautInit uses a literal 0.5 instead of PSI1RACINE, though the value is the same.
    ''' Psi0Defaut, Psi1Defaut and Psi2Defaut have no initialiser and stay 0 until assigned.
    ''' </summary>
    Public Psi0DefautInit As Double = PSI0RACINE
    Public Psi1DefautInit As Double = 0.5
    Public Psi2DefautInit As Double = PSI2RACINE
    Public Psi0Defaut As Double
    Public Psi1Defaut As Double
    Public Psi2Defaut As Double
    Public Const LDECOUPEENDPOSTDEFAULT As Boolean = False
    Public lDecoupeEndPost As Boolean
    Public Const KCOMPRESSION As Double = 1.0
    ''' <summary>
    ''' Lengths in this module are in metres, so 0.1 is the 100 mm bore stated in the comment.
    ''' </summary>
    Public DIAMETREMINI As Double = 0.1              'Le Diamètre d'alésage minimal = 100 mm
    Public DIAMETREMAXI As Double = 2.0             'Le rapport HTe/Diamètre alésage maximal = 2.00

    Public Const DecoupeADefaut As Double = 0.01
    Public Const DecoupeBDefaut As Double = 0.008
    Public Const DecoupeCDefaut As Double = 0.03
    ''' <summary>
    ''' DecoupeA and DecoupeC use literals equal to DecoupeADefaut and DecoupeCDefaut, while
    ''' DecoupeB reads its constant. Changing a *Defaut constant therefore only moves DecoupeB's
    ''' starting value.
    ''' </summary>
    Public DecoupeA As Double = 0.01
    Public DecoupeB As Double = DecoupeBDefaut
    Public DecoupeC As Double = 0.03                'Réservé aux poutres principales

    Public Const ALPHAMINIDEFAULT As Double = 1.08
    Public Const ALPHAMAXIDEFAULT As Double = 1.75
    Public Const WMONTANTMINIDEFAULT As Double = 0.05
    ''' <summary>
    ''' Runtime copies that start at the defaults and can be changed. WMONTANTMINI uses the literal
    ''' 0.05 (50 mm), which equals WMONTANTMINIDEFAULT.
    ''' </summary>
    Public ALPHAMINI As Double = ALPHAMINIDEFAULT
    Public ALPHAMAXI As Double = ALPHAMAXIDEFAULT
    Public WMONTANTMINI As Double = 0.05
    Public lOptimisationAssistant As Boolean = True        'Optimisation du nombre d'ouvertures dans le cas de l'Assistant
    Public lDessOuvPleineExt As Boolean = True
    ''' <summary>
    ''' No initialiser, so the chosen solution index starts at 0.
    ''' </summary>
    Public iSolution As Integer                     'Index retenu de la solution
    Public Const KRAYONELASTIQUEDEFAUT As Double = 1.1
    Public kRayonElastique As Double = KRAYONELASTIQUEDEFAUT

    ''' <summary>
    ''' Defaults for the ACB checks. For example, HAUTEURPROFILEMINIDEFAUT = 0.14 is 140 mm in the
    ''' module's metre convention. RATIOHAUTEURPROFILEMAXIDEFAUT is also read by the force and
    ''' pressure unit tables above.
    ''' </summary>
    Public Const VALCRIT90TWDEFAULT As Double = 90.0
    Public Const VALCRIT7MINIDEFAULT As Double = 1.25
    Public Const VALCRIT7MAXIDEFAULT As Double = 4.0
    Public Const HAUTEURPROFILEMINIDEFAUT As Double = 0.14
    Public Const RATIOAIRESEMELLESMAXIDEFAUT As Double = 4.5
    Public Const RATIOHAUTEURPROFILEMAXIDEFAUT As Double = 10.0
    Public Const RATIOOUVERTURESREBOUCHEESMAXIDEFAUT As Double = 0.25
    Public Const NOMBREOUVERTURESMINIDEFAULT As Integer = 4
    Public Const ELANCEMENTAMEDEFAUT As Double = 124.0
    ''' <summary>
    ''' Unlike the other defaults, this is a mutable field rather than a Const.
    ''' </summary>
    Public RATIOLTBCOURBEDEFAUT As Double = 0.02       'Ratio Largeur de l aile / Longueur de la barre
    Public LimitesACB As struc_LimitesACB

    ''' <summary>
    ''' Defaults for the fields of struc_LimitesLWO, named after each field with DEFAUT or DEFAULT
    ''' appended.
    ''' </summary>
    Public Const RatioMaxAsurHCirculaireDEFAUT As Double = 0.8
    Public Const RatioMaxAsurHRectangulaireDEFAUT As Double = 0.75
    Public Const DistanceSemelleMinDEFAUT As Double = 0.03
    Public Const DistanceCongeMinDEFAUT As Double = 0.01
    Public Const lAlsoApplyRectDEFAULT As Boolean = True
    Public Const AspectRatioMaxRectAcierDEFAUT As Double = 2.5
    Public Const AspectRatioMaxRectMixteDEFAUT As Double = 4.0
    Public Const AspectRatioMaxRectAcierRaidieDEFAUT As Double = 3.5
    Public Const AspectRatioMaxRectMixteRaidieDEFAUT As Double = 4.5
    Public Const DimensionOuvMiniDEFAUT As Double = 0.1
    Public Const RatioHTeSurARectMinDEFAUT As Double = 12.0
    Public Const RatioHTeSurARectMinRaidieAcierDEFAUT As Double = 14.0
    Public Const RatioHTeSurARectMinRaidieMixteDEFAUT As Double = 16.0
    Public Const RatioHTeSurHRectMinDEFAUT As Double = 0.1
    Public Const LargeurMontantMinDEFAUT As Double = 0.05
    Public Const WendSurA0MinCirculaireDEFAUT As Double = 0.1
    Public Const WendSurA0MinRectangulaireDEFAUT As Double = 1.0
    Public Const WendSurH0MinRectangulaireDEFAUT As Double = 2.0
    Public Const MontantCircIsolatedDEFAULT As Double = 1.0
    Public Const MontantCircCloselyAcierDEFAULT As Double = 0.1
    Public Const MontantCircCloselyMixteDEFAULT As Double = 0.1
    Public Const MontantRectIsolatedHDEFAULT As Double = 2.0
    Public Const MontantRectIsolatedADEFAULT As Double = 0.25
    Public Const MontantRectCloselyDEFAULT As Double = 1.0
    Public Const MontantRectCircHDEFAULT As Double = 2.0
    Public Const MontantRectCircADEFAULT As Double = 0.5
    Public LimitesLWO As struc_LimitesLWO

    ''' <summary>
    ''' Each limit has a Const default and a mutable working copy. PORTEEMINI and PORTEEMINICONSOLE
    ''' repeat their default values as literals.
    ''' </summary>
    Public Const NBMAXMAINTIENSDEFAUT As Int16 = 20
    Public NBMAXMAINTIENS As Int16 = 20
    Public Const PORTEEMAXIDEFAUT As Double = 50.0
    Public PORTEEMAXI As Double = PORTEEMAXIDEFAUT
    Public Const PORTEEMINIDEFAUT As Double = 5.0
    Public PORTEEMINI As Double = 5.0
    Public Const PORTEEMINICONSOLEDEFAUT As Double = 4.0
    Public PORTEEMINICONSOLE As Double = 4.0

#End Region

#End Region

#Region "TOLERANCEHGOUJON"
    ''' <summary>
    ''' Stud and deck limits in metres, for example 0.016 to 0.022 for stud diameter, which is 16 mm
    ''' to 22 mm.
    ''' </summary>
    Public Const TOLERANCEHGOUJON As Double = 0.005
    Public Const BBACMIN As Double = 0.05
    Public Const DIASTUDMIN As Double = 0.016
    Public Const DIASTUDMAX As Double = 0.022
    Public Const DELTASAISIE As Double = 0.001                  'Metre
#End Region

#Region "Paramètres de l'outil optimisation des découpes de poutres"
    ''' <summary>
    ''' Inside a Structure, Dim declares a Public field, so every member here is accessible from
    ''' outside.
    ''' </summary>
    Public Structure struc_SolutionHVariable
        Dim nbOuv As Integer    'Nombre d'ouvertures réalisées sur le format 89 pour n'avoir aucune ouverture à décallage suivant la hauteur variable
        Dim Dia01 As Double     'Diamètre d'alésage réalisé à l'origine'
        Dim Dia0N As Double     'Diamètre d'alésage réalisé en extrémité'
        Dim Espacement As Double
        Dim Alpha As Double     'Alpha défini à l'étape 1'
        Dim wmontant As Double
        Dim Variable As Double  'Variable utilisée pour le tracé de la hauteur diminuée
        Dim LRef As Double
        Dim CosBetaN As Double  'Cos de l'angle d'arc tangent de la montant gauche vers le haut en extrémité (en retain)
    End Structure
    ''' <summary>
    ''' One cutting solution. Its fields are public for the same Dim reason. Each copy stored in
    ''' SolutionsDecoupe is a separate value, so editing an element read from the list changes only
    ''' the copy unless it is written back.
    ''' </summary>
    Public Structure struc_SolutionDecoupe
        Dim nbOuv As Integer
        Dim DiaOri As Double
        Dim DiaExt As Double
        Dim Espacement As Double
        Dim wMontant As Double
        Dim Longueur As Double
        Dim Alpha As Double
        Dim HMembInf As Double
        Dim HMembSup As Double
        Dim CosBetaN As Double
        Dim xDecal As Double
        Dim TauxPerte As Double
    End Structure
    Public Const RAYON4RECTANGLE As Double = 0.025         'Rayon en mètres de la découpe de l'ouverture tangentant le tube sur le format 4'
    ''' <summary>
    ''' Created empty at start-up. strImposedParameters has no initialiser and is Nothing until set.
    ''' </summary>
    Public SolutionsDecoupe As New List(Of struc_SolutionDecoupe)
    Public strImposedParameters As String
#End Region

#Region "Structures de calcul"
    'Transformation écran : x = uOri + CRed * (X - XpMin), y = vOri - CRed * (Y - YpMin)
    Public Structure strAffichage
        Public XpMin As Double, YpMin As Double
        Public CRed As Double
        Public uOri As Double, vOri As Double
    End Structure

    Public Structure struc_Raidisseur
        Public bSl As Double, tSl As Double, aVs As Double
        Public lDefault As Boolean
    End Structure

    Public Structure strucCoefficientsPartiels
        Public GammaGSup As Double, GammaGInf As Double, GammaQ As Double
        Public GammaM0 As Double, GammaM1 As Double, GammaM2 As Double
        Public GammaMFeu As Double, GammaCFeu As Double, GammaVFeu As Double
        Public GammaV As Double, GammaV2 As Double, GammaC As Double, GammaS As Double, GammaP As Double
        Public lDiffGammaV As Boolean
    End Structure

    'Plage d'épaisseur (m) et résistances fy, fu (MPa)
    Public Structure strucPlage
        Public Ep As Double, Fy As Double, Fu As Double
    End Structure

    'Combinaison et référence (section ou ouverture) du critère maximal ; -1 si non défini
    Public Structure struc_Indices
        Public iCombinaison As Integer
        Public iReference As Integer
    End Structure

    Public Structure struc_VerificationOuverture
        Public ValCritere As Double
        Public Indices As struc_Indices
        Public AnglePhi As Double
        Public lTopChord As Boolean
    End Structure

    Public Structure struc_Verifications
        Public ELUFlexionBrut As Double, ELUCisaillementBrut As Double, ELUInteractionBrut As Double
        Public ELUCisaillementMontant As Double, ELUStabiliteMontant As Double
        Public ELUVoilementCisaillement As Double, ELUInteractionVoilementCisaillement As Double
        Public ELUDeversement As Double, ELUGorgeSoudure As Double
        Public ClasseELUFlexionBrut As Integer
        Public lClasse3FELUFlexionBrut As Boolean, lMontantELUFlexionBrut As Boolean, lMontantELUCisaillementBrut As Boolean
        Public lMontantELUInteractionBrut As Boolean, lMontantELUVoilementCisaillement As Boolean
        Public lMontantELUInteractionVoilementCisaillement As Boolean, lVerifObligeeELUVoilementCisaillement As Boolean
        Public IndiceELUFlexionBrut As struc_Indices, IndiceELUCisaillementBrut As struc_Indices, IndiceELUInteractionBrut As struc_Indices
        Public IndiceELUDeversement As struc_Indices, IndiceELUGorge As struc_Indices
        Public IndiceELUShearMontant As struc_Indices, IndiceELUStabMontant As struc_Indices
        Public IndiceELUVoilementCisaillement As struc_Indices, IndiceELUInteractionVoilementCisaillement As struc_Indices
        Public ELUOuvFlexion As struc_VerificationOuverture, ELUOuvNormal As struc_VerificationOuverture
        Public ELUOuvTranchant As struc_VerificationOuverture, ELUOuvInteractionMN As struc_VerificationOuverture
        Public ELUOuvInteractionMV As struc_VerificationOuverture, ELUOuvInteractionNV As struc_VerificationOuverture
        Public ELUOuvInteractionMNV As struc_VerificationOuverture
        Public tabELURatioShearMontant(,) As Double, tabELURatioStabMontant(,) As Double
    End Structure

    Public Structure struc_CritereLWO
        Public RatioMax As Double
        Public Indice As struc_Indices
        Public TabRatio(,) As Double
    End Structure

    Public Structure struc_VerificationsLWO
        Public ELU_OuvGlobalM As struc_CritereLWO, ELU_OuvGlobalMV As struc_CritereLWO, ELU_OuvGlobalV As struc_CritereLWO
        Public ELU_OuvGlobalNBucklingOP As struc_CritereLWO, ELU_OuvGlobalNBucklingIP As struc_CritereLWO
        Public ELU_OuvFlambWeb As struc_CritereLWO, ELU_OuvVierendeel As struc_CritereLWO
        Public ELU_MontantBLocal As struc_CritereLWO, ELU_MontantMLocal As struc_CritereLWO, ELU_MontantVLocal As struc_CritereLWO
        Public ELU_BrutM As struc_CritereLWO, ELU_BrutV As struc_CritereLWO, ELU_BrutVb As struc_CritereLWO
        Public ELU_BrutMV As struc_CritereLWO, ELU_BrutMVb As struc_CritereLWO
        Public ELU_Deversement As struc_CritereLWO
    End Structure

    Public Structure struc_VerificationsMixtes
        Public DegreConnexion() As Double
        Public iSecMaxConnexion() As Integer
        Public DegreConnexionMini As Double
    End Structure

    Public Structure struc_ParamCritereFeu
        Public Classe As Integer
        Public Critere As Double, Duree As Double, Massivete As Double, TCritique As Double
        Public IndicesMax As struc_Indices
    End Structure

    Public Structure struc_VerificationsFeu
        Public NetFlexion As struc_ParamCritereFeu, NetNormal As struc_ParamCritereFeu, NetTranchant As struc_ParamCritereFeu
        Public NetInteractionMN As struc_ParamCritereFeu, NetInteractionMV As struc_ParamCritereFeu
        Public NetInteractionNV As struc_ParamCritereFeu, NetInteractionMNV As struc_ParamCritereFeu
        Public CisaillementMontant As struc_ParamCritereFeu, StabiliteMontant As struc_ParamCritereFeu
        Public BrutCisaillement As struc_ParamCritereFeu, BrutFlexion As struc_ParamCritereFeu
        Public BrutInteraction As struc_ParamCritereFeu, Deversement As struc_ParamCritereFeu
        Public AngleELUFlexionNet As Double, AngleELUNormalNet As Double, AngleELUTranchantNet As Double
        Public AngleELUInteractionMN As Double, AngleELUInteractionMV As Double
        Public AngleELUInteractionNV As Double, AngleELUInteractionMNV As Double
    End Structure

    Public Structure struc_HivossParam
        Public lApplyMethod As Boolean, lCeiling As Boolean, lSwimScreed As Boolean, lFreqDalle As Boolean
        Public FurnitureType As Integer, IndCombiQ As Integer, IndChargeQ As Integer, IndUsage As Integer
        Public Amortissement() As Decimal
    End Structure

    Public Structure struc_RebarMax
        Public AsfSurSfBrut As Double, AsfSurSf As Double, DeltaF As Double
        Public HfSurfPot As Double, TetaF As Double, vEd As Double
        Public iCombi As Integer, iSection As Integer
        Public lFlexMax As Boolean
    End Structure

    Public Structure struc_TauLongi
        Public CritereBeton() As Double, TetaBeton() As Double, HfBeton() As Double, DeltaFxBeton() As Double
        Public lFlexMaxBeton() As Boolean
        Public IndiceMaxBeton() As struc_Indices
        Public RebarSurf() As struc_RebarMax
        Public lFlexionPure As Boolean
        Public AsfSurSfMin As Double
        Public RebarBot As struc_RebarMax, RebarTop As struc_RebarMax
    End Structure

    Public Enum Enu_ShearOpenDeflectionMethod
        Simplified
        Actual
        NotConsidered
    End Enum

    Public Enum Enu_Alignement
        Gauche
        Droite
        Centre
    End Enum
    'Codes retournés par ValideSaisieTextBox
    Public Enum Enu_ValidationValeur
        Succes = 0
        ErrValeur = -1
        ErrValNum = -2
        ErrVal_HLim0 = -3
        ErrVal_HLim1 = -4
    End Enum

    'Indices des cas de charges de Cls_Beam.Chargements
    Public Enum Enu_Chargements
        G = 0
        Q1 = 1
        Q2 = 2
        QC = 3
        PoidsPropre = 4
    End Enum
#End Region

End Module
