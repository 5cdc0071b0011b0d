<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Frm_SectionsNewBase
    Inherits System.Windows.Forms.Form

#Region "Declarations"

#Region " Windows SCA Code "

    'REQUIRED by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Friend WithEvents etq_AcierCustom As System.Windows.Forms.Label
    Friend WithEvents etq_SymetrieImposee As System.Windows.Forms.Label
    Friend WithEvents Pan_Alerte As System.Windows.Forms.Panel
    Friend WithEvents img_Danger As System.Windows.Forms.PictureBox
    Friend WithEvents lnk_Alerte As System.Windows.Forms.LinkLabel
    Friend WithEvents etq_Alerte As System.Windows.Forms.Label
    ''' <summary>
    ''' A Windows Forms Timer raises Tick on the UI thread, so its handlers can touch the controls
    ''' above without Invoke.
    ''' </summary>
    Friend WithEvents Tim_Progress As System.Windows.Forms.Timer
    Friend WithEvents img_Progress As System.Windows.Forms.PictureBox
    Friend WithEvents pan_Warning As System.Windows.Forms.Panel
    Friend WithEvents etq_WarningMain As System.Windows.Forms.Label
    Friend WithEvents etq_WarningTitre As System.Windows.Forms.Label
    Friend WithEvents img_WarningRadius As System.Windows.Forms.PictureBox
    Friend WithEvents etq_VersionBases As System.Windows.Forms.Label
    Friend WithEvents etq_NoAvailablePro As Label
#End Region

#Region " Constantes "

    ''' <summary>
    ''' Compile-time constants are copied into every expression that uses them, so changing one
    ''' means rebuilding. They come in MINI/MAXI pairs, each MINI below its MAXI (0.002 to 0.1, 0.0
    ''' to 0.1, 0.05 to 2.0, 0.05 to 0.5), while FYMAXI has no MINI partner.
    ''' </summary>
    Private Const EPMAXI As Double = 0.1
    Private Const EPMINI As Double = 0.002
    Private Const RCMINI As Double = 0.0
    Private Const RCMAXI As Double = 0.1
    Private Const DIMMAXI As Double = 2.0
    Private Const DIMMINI As Double = 0.05
    Private Const BFMAXI As Double = 0.5
    Private Const BFMINI As Double = 0.05
    Private Const FYMAXI As Double = 1000
#Region " Epsilons "
    ''' <summary>
    ''' Both values are 0.0001, twenty times smaller than the smallest MINI bound of 0.002 above.
    ''' </summary>
    Private Const EPSRAYON As Double = 0.0001
    Private Const EPSILONG As Double = 0.0001
    Private Const RATIOHIGAMME As Double = 0.45
    Private Const STARCHAR As String = "*"
#End Region

#End Region

#Region " Déclarations "

    ''' <summary>
    ''' Color is a structure, so each of these fields holds its own copy of the value it is given.
    ''' </summary>
    Private ColorGridHI As Color = Color.Blue
    Private MyParAff As strAffichage

    ''' <summary>
    ''' Single and Boolean fields without initializers start at 0 and False until code assigns them.
    ''' </summary>
    Private sWI As Single
    Private sHI As Single
    Private DecalLabel As Single
    Private lWizard As Boolean
    Private lBuild As Boolean

    ''' <summary>
    ''' Section references start as Nothing, so reading a member of either before it is assigned
    ''' throws a NullReferenceException.
    ''' </summary>
    Private MySectionSup As Cls_Section
    Private MySectionInf As Cls_Section
    Private lCourbe As Boolean
    Private RCourbure As Double
    Private RayonMin As Double
    ''' <summary>
    ''' These explicit False initializers equal the Boolean default and change nothing at run time.
    ''' </summary>
    Private lSmartBeam As Boolean = False
    Private lSymetric As Boolean = False
    Private lBeamIVorCurved As Boolean = False
    Private lCustom As Boolean = False
    Private MyCatalogue As strucCatalogue
    Private SteelBase As strucBaseAciers
    Private ColorGrade As Color = Color.Crimson
    Private ColorFinal As Color = Color.SlateBlue
    Private ColorANoter As Color = Color.Crimson
    ''' <summary>
    ''' With no initializer this field holds the default Color, which is Color.Empty, unlike its
    ''' neighbours that start with named colours.
    ''' </summary>
    Private BClrCompatible As Color
    Private BClrNotC As Color = Color.LightGray
    ''' <summary>
    ''' String fields without initializers start as Nothing, not an empty string. Visual Basic's =
    ''' operator treats Nothing as equal to "", but calling a member such as Length on Nothing
    ''' throws.
    ''' </summary>
    Private SelectGrade As String
    Private SelectedQualite As String
    Private SelectedNorm As String
    Private SelectedChord As EnuChord
    ''' <summary>
    ''' Starts at Fy, not at the enumeration's default value.
    ''' </summary>
    Private DrawProperty As EnuDrawProperty = EnuDrawProperty.Fy
    Private strHISTAR As String
    Private strOK As String
    Private strNext As String
    Private strCustom As String
    Private strWarningC As String

    ' objets Livraison
    Private ILangueDelivery As Integer = 0
    ''' <summary>
    ''' Stays Nothing until assigned, like the message strings that follow.
    ''' </summary>
    Private strDeliveryConditions As String

    ' Messages warning max sections
    Private strValDia As String
    Private strValHauteur As String
    Private strValRayon As String
    Private strEnviron As String
    Private strNoCompatible As String
    Private strRatioHauteurMaxi As String
    Private strRatioMaxi As String
    Private strConfirm As String
    Private strNuanceNoCompProfileSup As String
    Private strNuanceNoCompProfileInf As String
    Private strNuanceNoCompProfileBoth As String
    Private strBothChords As String
    Private strWarningRadius As String


    ' Déclarations pour Owner Draw Grid
    Private iLignePro As Integer
    Private iLigneAcier As Integer
    Private lNuancePossible As Boolean
    ''' <summary>
    ''' An array initializer runs for every new instance, so each form gets its own two-element
    ''' array and changing it on one form leaves others alone.
    ''' </summary>
    Private NuancesExclues() As String = {"S235", "S275"}
    Private ColorNotPossible As Color = Color.LightGray
    Private lNuanceTopOK As Boolean
    Private lNuanceBotOK As Boolean
    Private SentenceNotPossible As String

    Private AddAT As String = "contact@company.example"

#Region " Déclarations pour Panel Alerte "

    Private xZone As struc_ZoneAff
    Private yZone As struc_ZoneAff
    ''' <summary>
    ''' Starts False, so the link starts in its not-hovered state.
    ''' </summary>
    Private lMouseOnLink As Boolean = False
#End Region

#Region " Threading Processing Recherche "

    ''' <summary>
    ''' Holds no Thread until one is created. pTermine starts True, so the first run sees no search
    ''' in progress.
    ''' </summary>
    Private MyThread As Threading.Thread
    Private pTermine As Boolean = True
    ''' <summary>
    ''' iSphere starts at 0, while NbSpheres is fixed at 5 at compile time.
    ''' </summary>
    Private Const NbSpheres As Integer = 5
    Private iSphere As Integer = 0
#End Region

#End Region

#Region " Variables locales "
    ''' <summary>
    ''' Starts True, the opposite of most flags in this class.
    ''' </summary>
    Private lAvailPro As Boolean = True
#End Region

#End Region

    ''' <summary>
    ''' Visual Basic runs the field initializers above before InitializeComponent, so they can't
    ''' refer to any control. Code that uses a control must come after InitializeComponent, because
    ''' the control fields are Nothing until then.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes MyBase.Dispose run even if disposing the components throws. When
        ' disposing is False, as on the finalizer path, the components container is left alone.
        ' components is Nothing when the designer added no component that needs it, hence the
        ' IsNot Nothing test.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
