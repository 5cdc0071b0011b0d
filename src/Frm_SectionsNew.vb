<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Frm_SectionsNew
    Inherits System.Windows.Forms.Form

    'Form écrase la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The designer-created components are released only when Dispose is called explicitly
        ' (disposing is True). They are skipped when the finalizer runs, and also when no
        ' component was ever added to the container, which leaves components as Nothing.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs on every path, even when components is Nothing, so the form's window
        ' handle and its child controls are still released.
        MyBase.Dispose(disposing)
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Grid_NuancesInf As System.Windows.Forms.DataGridView
    Friend WithEvents etq_NuanceI As System.Windows.Forms.Label
    Friend WithEvents etq_ProfilI As System.Windows.Forms.Label
    Friend WithEvents Grid_ProfilesInf As System.Windows.Forms.DataGridView
    Friend WithEvents etq_GammeI As System.Windows.Forms.Label
    Friend WithEvents lst_GammeI As System.Windows.Forms.ListBox
    Friend WithEvents Col_ListeInf As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_HISTARInf As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_NuanceInf As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_DisHISTARInf As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColVideInf As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents pan_PRS_Inf As System.Windows.Forms.Panel
    Friend WithEvents etq_DimensionsInf As System.Windows.Forms.Label
    Friend WithEvents etq_RcI As System.Windows.Forms.Label
    Friend WithEvents etq_UnitRcI As System.Windows.Forms.Label
    Friend WithEvents txt_RcI As System.Windows.Forms.TextBox
    Friend WithEvents etq_TwI As System.Windows.Forms.Label
    Friend WithEvents etq_UnitTwI As System.Windows.Forms.Label
    Friend WithEvents txt_TwI As System.Windows.Forms.TextBox
    Friend WithEvents etq_TfI As System.Windows.Forms.Label
    Friend WithEvents etq_UnitTfI As System.Windows.Forms.Label
    Friend WithEvents txt_TfI As System.Windows.Forms.TextBox
    Friend WithEvents etq_BfI As System.Windows.Forms.Label
    Friend WithEvents etq_UnitBfI As System.Windows.Forms.Label
    Friend WithEvents txt_BfI As System.Windows.Forms.TextBox
    Friend WithEvents etq_HtI As System.Windows.Forms.Label
    Friend WithEvents etq_UnitHtI As System.Windows.Forms.Label
    Friend WithEvents txt_HtI As System.Windows.Forms.TextBox
    Friend WithEvents pan_AcierInf As System.Windows.Forms.Panel
    Friend WithEvents chk_HiStarCustomInf As System.Windows.Forms.CheckBox
    Friend WithEvents cmb_NuanceInf As System.Windows.Forms.ComboBox
    Friend WithEvents etq_UnitFyFI As System.Windows.Forms.Label
    Friend WithEvents txt_FyFI As System.Windows.Forms.TextBox
    Friend WithEvents opt_FyImpoInf As System.Windows.Forms.RadioButton
    Friend WithEvents opt_NuanceInf As System.Windows.Forms.RadioButton
    Friend WithEvents etq_AcierCustomInf As System.Windows.Forms.Label
    Friend WithEvents etq_FyFI As System.Windows.Forms.Label
    Friend WithEvents etq_FyFs As System.Windows.Forms.Label
    Friend WithEvents img_Expert As System.Windows.Forms.PictureBox
    Friend WithEvents etq_RayonFinal As System.Windows.Forms.Label
    Friend WithEvents chk_Test As System.Windows.Forms.CheckBox
    Friend WithEvents etq_FuFI As System.Windows.Forms.Label
    Friend WithEvents etq_UnitFuFI As System.Windows.Forms.Label
    Friend WithEvents txt_FuFI As System.Windows.Forms.TextBox
    Friend WithEvents etq_FuFS As System.Windows.Forms.Label
    Friend WithEvents etq_UnitFuFS As System.Windows.Forms.Label
    Friend WithEvents txt_FuFS As System.Windows.Forms.TextBox
    Friend WithEvents pgb_MAJ As System.Windows.Forms.ProgressBar

#Region "Declarations"

#Region "Constantes"
    ''' <summary>
    ''' The yield-strength bounds run from 0 up to 10000. Both are typed Double explicitly, so
    ''' comparisons against parsed Double input involve no implicit conversion.
    ''' </summary>
    Private Const FYMIN As Double = 0
    Private Const FYMAX As Double = 10000
    ''' <summary>
    ''' These two ratios are kept apart even though their values differ by only 0.05 (0.45 and 0.5),
    ''' so each can be changed on its own.
    ''' </summary>
    Private Const RATIOHIGAMME = 0.45
    Private Const RATIOHINUANCE = 0.5
    ''' <summary>
    ''' Each range comes as a MINI/MAXI pair where the minimum is below the maximum: thickness 0.002
    ''' to 0.1, radius 0 to 0.1, overall dimension 0.05 to 2, and BF 0.05 to 0.5.
    ''' </summary>
    Private Const EPMAXI = 0.1
    Private Const RCMINI As Double = 0
    Private Const RCMAXI = 0.1
    Private Const DIMMAXI As Double = 2
    Private Const DIMMINI = 0.05
    Private Const BFMAXI = 0.5
    Private Const BFMINI = 0.05

    ''' <summary>
    ''' The text includes the © character, so any comparison against it must match that exact
    ''' character, not a plain "C" or "(c)".
    ''' </summary>
    Private Const strHISTAR = "HISTAR©"

#End Region


#Region "Variables privées"

    Private lWizard As Boolean
    ''' <summary>
    ''' In Visual Basic a single As clause applies to every name in the list, so all nine of these
    ''' fields are String and each starts as Nothing until it is assigned.
    ''' </summary>
    Private strOK, strNext, strPrev, strCancel, strValDia, strValHauteur, strValRayon, strNonAutorise, strHauteurMini As String
    Private strRatioMaxi, strRatioHauteurMaxi, strNoCompatible As String
    Private strRadiusMin1 As String
    Private strRadiusMin2 As String
    Private strEnviron As String
    Private MySectionSup As Cls_Section
    Private MySectionInf As Cls_Section
    ''' <summary>
    ''' This value is read from Mod_Declarations.InfoACB.lExpert once, when the instance field
    ''' initializers run, before the body of New. If lExpert changes while the form is open, this
    ''' form does not see the change.
    ''' </summary>
    Private lAutorisePRS As Boolean = Mod_Declarations.InfoACB.lExpert
    Private lSymetric As Boolean
    ''' <summary>
    ''' lBuild starts explicitly at False, which is also the default for Boolean.
    ''' </summary>
    Private lBuild As Boolean = False
    Private lSmartBeam As Boolean

    Private ColorGridHI As Color = Color.Blue

    Private ColorSelected As Color = Color.Black
    Private ColorUnSelected As Color = Color.LightGray
    Private ColorFinal As Color = Color.SlateBlue
    Private ColorANoter As Color = Color.Crimson
    ''' <summary>
    ''' This initializer can use strHISTAR because constants are fixed at compile time, not in
    ''' declaration order. The array has four slots indexed 0 to 3: for example, tabHI(1) is an
    ''' empty string and tabHI(2) is strHISTAR.
    ''' </summary>
    Private tabHI As String() = {"", "", strHISTAR, strHISTAR}

    Private lNuanceSup As Boolean
    Private lNuanceInf As Boolean
    ''' <summary>
    ''' Each form instance gets its own empty list of ErrorProvider objects. It holds nothing until
    ''' code adds entries, so a loop over it does nothing at first.
    ''' </summary>
    Private tabErrorP As New List(Of ErrorProvider)

    Private lCourbe As Boolean
    ''' <summary>
    ''' RCourbure and RayonMin are Doubles that start at 0 until they are assigned.
    ''' </summary>
    Private RCourbure As Double

    Private RayonMin As Double

    Private strWarningC As String
    Private MyParAff As strAffichage

    ''' <summary>
    ''' sWI, sHI and DecalLabel are Singles that start at 0, unlike the Double fields above.
    ''' </summary>
    Private sWI As Single
    Private sHI As Single
    Private DecalLabel As Single
#End Region

#End Region

    ''' <summary>
    ''' InitializeComponent must run first, because it creates every WithEvents control. Any code
    ''' that reads a control before this call would find Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
