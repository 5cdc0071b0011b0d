Option Explicit On


Imports System.Windows.Forms
Imports System.ComponentModel
Imports System.Drawing.Drawing2D

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Frm_DecoupeHConstante
    Inherits System.Windows.Forms.Form

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    Friend WithEvents grp_SOuvertures As System.Windows.Forms.GroupBox
    Friend WithEvents etq_SMontant As System.Windows.Forms.Label
    Friend WithEvents etq_SUnitMontant As System.Windows.Forms.Label
    Friend WithEvents txt_SMontant As System.Windows.Forms.TextBox
    Friend WithEvents etq_SEntraxe As System.Windows.Forms.Label
    Friend WithEvents etq_SUnitEntraxe As System.Windows.Forms.Label
    Friend WithEvents txt_SSpacing As System.Windows.Forms.TextBox
    Friend WithEvents etq_SDiametre As System.Windows.Forms.Label
    Friend WithEvents etq_SUnitDiametre As System.Windows.Forms.Label
    Friend WithEvents txt_SDiametre As System.Windows.Forms.TextBox
    Friend WithEvents grp_SHauteur As System.Windows.Forms.GroupBox
    Friend WithEvents etq_SHMembInf As System.Windows.Forms.Label
    Friend WithEvents etq_SUnitHMembInf As System.Windows.Forms.Label
    Friend WithEvents txt_SHMembInf As System.Windows.Forms.TextBox
    Friend WithEvents etq_SHMembSup As System.Windows.Forms.Label
    Friend WithEvents etq_SUnitHMembSup As System.Windows.Forms.Label
    Friend WithEvents txt_SHMembSup As System.Windows.Forms.TextBox
    Friend WithEvents etq_SAlpha As System.Windows.Forms.Label
    Friend WithEvents txt_SAlpha As System.Windows.Forms.TextBox
    Friend WithEvents grp_SMontantsExtremites As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' A RadioButton with AutoCheck on clears the other RadioButtons in its own parent container
    ''' only. These three options exclude each other only if they share one container.
    ''' </summary>
    Friend WithEvents opt_SEndSymetric As System.Windows.Forms.RadioButton
    Friend WithEvents etq_SEndLeft As System.Windows.Forms.Label
    Friend WithEvents etq_SUnitEndLeft As System.Windows.Forms.Label
    Friend WithEvents txt_SEndLeft As System.Windows.Forms.TextBox
    Friend WithEvents opt_SRightEndImposed As System.Windows.Forms.RadioButton
    Friend WithEvents opt_SLeftEndImposed As System.Windows.Forms.RadioButton
    Friend WithEvents etq_SEndSymetric As System.Windows.Forms.Label
    Friend WithEvents etq_SUnitEndSymetric As System.Windows.Forms.Label
    Friend WithEvents txt_SEndSymetric As System.Windows.Forms.TextBox
    Friend WithEvents etq_SEndRight As System.Windows.Forms.Label
    Friend WithEvents etq_SUnitEndRight As System.Windows.Forms.Label
    Friend WithEvents txt_SEndRight As System.Windows.Forms.TextBox

    Friend WithEvents grp_SSolution As System.Windows.Forms.GroupBox
    Friend WithEvents etq_SMasse As System.Windows.Forms.Label
    Friend WithEvents etq_SUnitMasse As System.Windows.Forms.Label
    Friend WithEvents txt_SMasse As System.Windows.Forms.TextBox
    Friend WithEvents etq_SNombreO As System.Windows.Forms.Label
    Friend WithEvents txt_SNombreO As System.Windows.Forms.TextBox

    Friend WithEvents grp_SDecoupe As System.Windows.Forms.GroupBox
    Friend WithEvents etq_SMembSup As System.Windows.Forms.Label
    Friend WithEvents txt_SCutInf As System.Windows.Forms.TextBox
    Friend WithEvents txt_SCutSup As System.Windows.Forms.TextBox
    Friend WithEvents etq_SMembInf As System.Windows.Forms.Label
    Friend WithEvents txt_SHTeInf As System.Windows.Forms.TextBox
    Friend WithEvents txt_SHTeSup As System.Windows.Forms.TextBox
    Friend WithEvents txt_SLIniInf As System.Windows.Forms.TextBox
    Friend WithEvents txt_SLIniSup As System.Windows.Forms.TextBox
    Friend WithEvents etq_SHauteurTe As System.Windows.Forms.Label
    Friend WithEvents etq_SLongueurInitiale As System.Windows.Forms.Label
    Friend WithEvents etq_STraitDecoupe As System.Windows.Forms.Label
    Friend WithEvents txt_SdWInf As System.Windows.Forms.TextBox
    Friend WithEvents txt_SdWSup As System.Windows.Forms.TextBox
    Friend WithEvents etq_SInterpenetration As System.Windows.Forms.Label
    Friend WithEvents etq_Extrema As System.Windows.Forms.Label
    Friend WithEvents grp_Espacement As System.Windows.Forms.GroupBox
    Friend WithEvents etq_SExtremaH As System.Windows.Forms.Label
    Friend WithEvents etq_SExtremaWExt As System.Windows.Forms.Label

#Region "Propriétés"
    ''' <summary>
    ''' Dim at class level declares a Private field. This flag and the fields down to lSymetric can
    ''' only be reached from this class.
    ''' </summary>
    Dim lCourbe As Boolean

    ''' <summary>
    ''' These strings are Nothing until assigned. Concatenating them with the &amp; operator treats
    ''' Nothing as empty, but calling a String member on one that was never set throws
    ''' NullReferenceException.
    ''' </summary>
    Dim strOK As String
    Dim strNext As String
    Dim strNoSolution As String
    Dim strNoParametre As String
    Dim strProfil As String
    Dim strProfils As String
    Dim strUChord As String
    Dim strLChord As String
    Dim strLegendeProfil As String
    Dim strNombreSolutions As String

    ''' <summary>
    ''' Each of these flags starts as False for every new instance of the form.
    ''' </summary>
    Dim lWizard As Boolean
    Dim lProfilIdent As Boolean
    Dim lProfilMeme As Boolean
    Dim lBuild As Boolean
    Dim lSymetric As Boolean

    ''' <summary>
    ''' Public field, so outside code can read it or swap it for another Cls_Beam. Its initializer
    ''' runs once per form instance, after MyBase.New and before the rest of the constructor, so it
    ''' is already set when InitializeComponent runs.
    ''' </summary>
    Public MyBeam As Cls_Beam = New Cls_Beam("Local")

    ''' <summary>
    ''' Starts as an empty list, not Nothing, so counting or looping over it before any search is
    ''' valid and simply finds no items.
    ''' </summary>
    Private Solutions As New List(Of struc_SolutionDecoupe)
    ''' <summary>
    ''' Six Single literals in ascending order. The F suffix makes each one a Single, so the array
    ''' initializer needs no conversion.
    ''' </summary>
    Private PasFin() As Single = {0.002F, 0.005F, 0.01F, 0.02F, 0.025F, 0.05F}
    ''' <summary>
    ''' Doubles with no initializer, so both hold 0 until a value is assigned.
    ''' </summary>
    Private DecoupeKSup As Double
    Private DecoupeKInf As Double

    ''' <summary>
    ''' Each instance gets its own empty dictionary keyed by Enu_Variables. Add with a key already
    ''' present throws ArgumentException, and the indexer with a key that is absent throws
    ''' KeyNotFoundException, so each key should be registered once before use.
    ''' </summary>
    Dim tab_ErrP As New Dictionary(Of Enu_Variables, ErrorProvider)

    ''' <summary>
    ''' Converting an enum member to its own type with CType leaves it unchanged. Both fields start
    ''' at Spacing and can be changed independently.
    ''' </summary>
    Private DefSCell As Enu_DefinitionEspacement = CType(Enu_DefinitionEspacement.Spacing, Enu_DefinitionEspacement)
    Private DefWCell As Enu_DefinitionEspacement = CType(Enu_DefinitionEspacement.Spacing, Enu_DefinitionEspacement)
    ''' <summary>
    ''' With no initializer, this field starts at the enum member whose underlying value is zero.
    ''' </summary>
    Private DefEndMontant As Enu_MontantExtremites

    ''' <summary>
    ''' Color is a structure, so these fields start as Color.Empty, not Nothing, until assigned.
    ''' </summary>
    Private ColorSaisie As Color
    Private ColorSuivi As Color

    Private EpsilonW As Double

    ''' <summary>
    ''' This Double and every Double down to hMInfMin start at 0. Each MINI and MAXI pair therefore
    ''' starts with both ends equal.
    ''' </summary>
    Private HauteurImposee As Double
    Private HMINI As Double
    Private HMAXI As Double

    Private DiametreImpose As Double
    Private DIAMAXI As Double
    Private DIAMINI As Double

    Private SpacingImpose As Double
    Private EntraxeImpose As Double

    Private EMINI As Double
    Private EMAXI As Double

    Private AlphaImpose As Double
    Private wMontantImpose As Double

    Private RCourbure As Double

    Private FyInf As Double

    Private LongueurD As Double

    ''' <summary>
    ''' These three flags start as False for each new form.
    ''' </summary>
    Private lHauteurImposee As Boolean
    Private lSpacingImpose As Boolean
    Private lDiametreImpose As Boolean

    Private hMSupMax As Double
    Private hMSupMin As Double
    Private hMInfMax As Double
    Private hMInfMin As Double

    ''' <summary>
    ''' Const values are inserted at each place they are used when compiled. Being Private, they
    ''' cannot be read from outside this class.
    ''' </summary>
    Private Const NBSIGN As Integer = 5
    Private Const NBDMAX As Integer = 4

    Private wExtMINI As Double
    Private wExtMAXI As Double
    Private strWait As String

    ''' <summary>
    ''' A Single constant equal to zero.
    ''' </summary>
    Private Const MARGE As Single = 0.0F
#End Region

#Region "Constructeur"
    '--------------------------------------------------------------------------------------------------------------------
    Public Sub New()
        ' MyBase.New has to be the first statement of the constructor. The class's field
        ' initializers run right after it, so the lists, the dictionary and MyBeam exist before
        ' InitializeComponent runs.
        MyBase.New()

        InitializeComponent()

    End Sub
#End Region

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is True only when the call comes from Dispose, not from finalization. The
        ' IsNot Nothing test skips the container when none was created, and AndAlso makes sure
        ' components is never read on the finalizer path.
        If disposing AndAlso components IsNot Nothing Then
            ' Disposing the container also disposes every component that was added to it.
            components.Dispose()
        End If
        ' The base call runs whether disposing is True or False. Form.Dispose releases the window
        ' handle and disposes the child controls, so leaving it out would leak them.
        MyBase.Dispose(disposing)
    End Sub

End Class
