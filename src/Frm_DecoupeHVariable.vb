<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Frm_DecoupeHVariable
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Runs only when disposing is True, that is, from an explicit Dispose call rather than
        ' from finalization. The components field stays Nothing when the form holds no component
        ' that needs a container, so the check avoids a NullReferenceException.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' This is always reached, whatever the branch above did, so the base Form still releases
        ' its window handle and child controls.
        MyBase.Dispose(disposing)
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    Friend WithEvents txt_SDiametreO As System.Windows.Forms.TextBox
    Friend WithEvents etq_SDiametreE As System.Windows.Forms.Label
    Friend WithEvents etq_SUnitDiametreE As System.Windows.Forms.Label
    Friend WithEvents txt_SDiametreE As System.Windows.Forms.TextBox
    Friend WithEvents etq_SEntraxe As System.Windows.Forms.Label
    Friend WithEvents etq_SUnitEntraxe As System.Windows.Forms.Label
    Friend WithEvents txt_SEntraxe As System.Windows.Forms.TextBox
    Friend WithEvents opt_SDiametreVariable As System.Windows.Forms.RadioButton
    Friend WithEvents opt_SDiametreConstant As System.Windows.Forms.RadioButton
    Friend WithEvents etq_SDiametre As System.Windows.Forms.Label
    Friend WithEvents etq_SUnitDiametre As System.Windows.Forms.Label
    Friend WithEvents txt_SDiametre As System.Windows.Forms.TextBox
    Friend WithEvents grp_SMontantsExtremites As System.Windows.Forms.GroupBox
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
    Friend WithEvents opt_SEndSymetric As System.Windows.Forms.RadioButton
    Friend WithEvents grp_SDecoupe As System.Windows.Forms.GroupBox
    Friend WithEvents grp_Solution As System.Windows.Forms.GroupBox
    Friend WithEvents etq_SMasse As System.Windows.Forms.Label
    Friend WithEvents etq_SUnitMasse As System.Windows.Forms.Label
    Friend WithEvents txt_SMasse As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Unlike the neighbouring quantities, this count has only a caption label and a text box, with
    ''' no unit label.
    ''' </summary>
    Friend WithEvents etq_SNombreO As System.Windows.Forms.Label
    Friend WithEvents txt_SNombreO As System.Windows.Forms.TextBox
    Friend WithEvents etq_SLongueurInitiale As System.Windows.Forms.Label
    Friend WithEvents etq_SUnitLongueurInitiale As System.Windows.Forms.Label
    Friend WithEvents txt_SLongueurInitiale As System.Windows.Forms.TextBox
    Friend WithEvents etq_STraitDecoupe As System.Windows.Forms.Label
    Friend WithEvents etq_SUnitTraitDecoupe As System.Windows.Forms.Label
    Friend WithEvents txt_STraitDecoupe As System.Windows.Forms.TextBox
    Friend WithEvents etq_SHauteurTe As System.Windows.Forms.Label
    Friend WithEvents etq_SUnitHauteurTe As System.Windows.Forms.Label
    Friend WithEvents txt_SHauteurTe As System.Windows.Forms.TextBox
    Friend WithEvents etq_SInclinaison As System.Windows.Forms.Label
    Friend WithEvents etq_SUnitInclinaison As System.Windows.Forms.Label
    Friend WithEvents txt_SInclinaison As System.Windows.Forms.TextBox
    Friend WithEvents etq_SInclinaisonSemelle As System.Windows.Forms.Label
    Friend WithEvents etq_SUnitInclinaisonSemelle As System.Windows.Forms.Label
    Friend WithEvents txt_SInclinaisonSemelle As System.Windows.Forms.TextBox
    Friend WithEvents img_Expert As System.Windows.Forms.PictureBox
    Friend WithEvents chk_AfficherDecoupe As System.Windows.Forms.CheckBox
    Friend WithEvents etq_WNombreSolutions As System.Windows.Forms.Label
    Friend WithEvents etq_Extrema As System.Windows.Forms.Label
    Friend WithEvents etq_SExtAll As System.Windows.Forms.Label
    Friend WithEvents etq_SExtAll_Comment As System.Windows.Forms.Label
    Friend WithEvents etq_SExtType As System.Windows.Forms.Label
    Friend WithEvents etq_SExtAbsolu_Comment As System.Windows.Forms.Label
    Friend WithEvents etq_SExtAbsolu As System.Windows.Forms.Label

#Region "Déclaration des variables"
    ''' <summary>
    ''' Created once per form instance when field initializers run. In Visual Basic these run before
    ''' the constructor body, so this object already exists when InitializeComponent is called.
    ''' </summary>
    Private ColorFixe As New Cls_Couleurs(Color.LightGray)
    ''' <summary>
    ''' Color is a structure, so this field holds Color.Empty until it is assigned.
    ''' </summary>
    Private ColorSaisie As Color

    ''' <summary>
    ''' String fields declared here start as Nothing, not as an empty string, until they are
    ''' assigned.
    ''' </summary>
    Private strOK As String
    Private strNext As String

    ''' <summary>
    ''' These Booleans start False, and the Integer kOuv starts at 0.
    ''' </summary>
    Private lWizard As Boolean
    Private lBuild As Boolean

    Private lMonoPente As Boolean
    Private kOuv As Integer

    ''' <summary>
    ''' These Doubles start at 0 until they are assigned.
    ''' </summary>
    Private DecoupeK As Double
    Private valHMax As Double
    Private valHMin As Double

    ''' <summary>
    ''' Public, so other code can read or replace the beam. Each new form builds its own Cls_Beam
    ''' from the string argument during field initialization.
    ''' </summary>
    Public MyBeam As New Cls_Beam("Local")
    ''' <summary>
    ''' Dim at class level declares a Private field, the same as the Private fields around it. The
    ''' list starts empty, so a Count of 0 means no solution has been stored yet.
    ''' </summary>
    Dim Solutions As New List(Of struc_SolutionDecoupe)
    Dim strNoSolution As String
    Dim strProfil As String
    Dim strNombreSolutions As String
    Private MassePleine As Double
    ''' <summary>
    ''' Empty at construction and holds at most one ErrorProvider per Enu_Variables key, because
    ''' Dictionary.Add throws on a duplicate key.
    ''' </summary>
    Dim tab_ErrP As New Dictionary(Of Enu_Variables, ErrorProvider)
    ''' <summary>
    ''' Single keeps about seven significant digits. In mixed arithmetic with the Double fields it
    ''' is widened to Double, not the reverse.
    ''' </summary>
    Dim EpsilonW As Single

    ''' <summary>
    ''' Unlike the other numeric fields, iFinesse and kFinesse start at 1 rather than the type
    ''' default of 0.
    ''' </summary>
    Dim iFinesse As Integer = 1
    Dim kFinesse As Double = 1
    Dim lNew As Boolean = False

    ''' <summary>
    ''' The imposed values and the S-prefixed diameters and spacing all start at 0 until they are
    ''' assigned.
    ''' </summary>
    Dim DiametreImpose As Double
    Dim EntraxeImpose As Double
    Dim AlphaImpose As Double
    Dim DiaSOri As Double
    Dim DiaSExt As Double
    Dim EntraxeS As Double

    ''' <summary>
    ''' An enum field holds the Enu_MontantExtremites member whose value is zero until it is
    ''' assigned.
    ''' </summary>
    Dim DefEndMontant As Enu_MontantExtremites
    'Montant d'extrémité (simetric case)
    Dim sSMontantExt As Double

    Dim strBeamDiaConstant As String
    Dim strBeamDiaVariable As String

    Dim strModify As String
    Dim strModifyHeights As String
    Dim strModifyParameters As String
    Dim strNoSolutionExt As String
#End Region

    ''' <summary>
    ''' InitializeComponent must run first because it creates every WithEvents control above. Code
    ''' placed after it can use the controls, while code placed before it would find them Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
