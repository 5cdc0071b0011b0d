Imports System.Drawing.Drawing2D
Imports VB = Microsoft.VisualBasic

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Frm_GammaFactors
    Inherits System.Windows.Forms.Form

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    Friend WithEvents img_GammaM2 As System.Windows.Forms.PictureBox
    Friend WithEvents etq_EgalM2 As System.Windows.Forms.Label
    Friend WithEvents txt_GammaM2 As System.Windows.Forms.TextBox
    Friend WithEvents img_GammaM1 As System.Windows.Forms.PictureBox
    Friend WithEvents img_GammaQ As System.Windows.Forms.PictureBox
    Friend WithEvents img_GammaGInf As System.Windows.Forms.PictureBox
    Friend WithEvents img_GammaGSup As System.Windows.Forms.PictureBox
    Friend WithEvents Err_GammaM2 As System.Windows.Forms.ErrorProvider
    Friend WithEvents Err_GammaMFeu As System.Windows.Forms.ErrorProvider
    Friend WithEvents Err_GammaC As System.Windows.Forms.ErrorProvider
    Friend WithEvents Err_GammaV As System.Windows.Forms.ErrorProvider
    Friend WithEvents img_GammaCFeu As System.Windows.Forms.PictureBox
    Friend WithEvents etq_EgalCFeu As System.Windows.Forms.Label
    Friend WithEvents txt_GammaCFeu As System.Windows.Forms.TextBox
    Friend WithEvents Err_GammaCFeu As System.Windows.Forms.ErrorProvider
    Friend WithEvents img_GammaVFeu As System.Windows.Forms.PictureBox
    Friend WithEvents txt_GammaVFeu As System.Windows.Forms.TextBox
    Friend WithEvents etq_EgalVFeu As System.Windows.Forms.Label
    Friend WithEvents Err_GammaVFeu As System.Windows.Forms.ErrorProvider
    Friend WithEvents img_GammaV2 As System.Windows.Forms.PictureBox
    Friend WithEvents etq_EgalV2 As System.Windows.Forms.Label
    Friend WithEvents txt_GammaV2 As System.Windows.Forms.TextBox
    Friend WithEvents Err_GammaV2 As System.Windows.Forms.ErrorProvider
    Friend WithEvents img_GammaS As System.Windows.Forms.PictureBox
    Friend WithEvents etq_EgalS As System.Windows.Forms.Label
    Friend WithEvents txt_GammaS As System.Windows.Forms.TextBox
    Friend WithEvents Err_GammaS As System.Windows.Forms.ErrorProvider
    ''' <summary>
    ''' These panels and the tab pages below are separate containers, so moving or hiding one moves
    ''' or hides everything placed inside it.
    ''' </summary>
    Friend WithEvents pan_Table As System.Windows.Forms.Panel
    Friend WithEvents pan_Apply As System.Windows.Forms.Panel
    Friend WithEvents btn_Apply As System.Windows.Forms.Button
    Friend WithEvents cmb_Category As System.Windows.Forms.ComboBox
    Friend WithEvents etq_ApplyTable As System.Windows.Forms.Label
    Friend WithEvents etq_Pour As System.Windows.Forms.Label
    Friend WithEvents pan_GammaSteel As System.Windows.Forms.Panel
    Friend WithEvents pan_GammaFire As System.Windows.Forms.Panel
    Friend WithEvents pan_GammaSlab As System.Windows.Forms.Panel
    Friend WithEvents TabGamma As System.Windows.Forms.TabControl
    Friend WithEvents TabSteel As System.Windows.Forms.TabPage
    Friend WithEvents TabSlab As System.Windows.Forms.TabPage
    Friend WithEvents img_GammaP As System.Windows.Forms.PictureBox
    Friend WithEvents etq_EgalP As System.Windows.Forms.Label
    Friend WithEvents txt_GammaP As System.Windows.Forms.TextBox
    Friend WithEvents TabFire As System.Windows.Forms.TabPage
    Friend WithEvents Err_GammaP As System.Windows.Forms.ErrorProvider
    Friend WithEvents pan_DoubleGammaV As System.Windows.Forms.Panel
    Friend WithEvents chk_DoubleGammaV As System.Windows.Forms.CheckBox
    Friend WithEvents img_Warning As System.Windows.Forms.PictureBox
    Friend WithEvents pan_Warning As System.Windows.Forms.Panel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents etq_WarningMain As System.Windows.Forms.Label
    Friend WithEvents etq_Warning As System.Windows.Forms.Label
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents etq_619 As System.Windows.Forms.Label
    Friend WithEvents etq_618 As System.Windows.Forms.Label

    Private MyGamma As strucCoefficientsPartiels
    ''' <summary>
    ''' Both Boolean flags start as False until code sets them.
    ''' </summary>
    Private lWizard As Boolean
    Private lDefaut As Boolean
    ''' <summary>
    ''' The ! suffix types each literal as Single, matching the declared type, so no
    ''' Double-to-Single conversion happens. The gamma pair spans 1.0 to 2.0.
    ''' </summary>
    Private Const GAMMAMIN As Single = 1.0!
    Private Const GAMMAMAX As Single = 2.0!
    ''' <summary>
    ''' The Psi pair spans 0.0 to 1.0, which is narrower than the gamma pair and starts at zero.
    ''' </summary>
    Private Const PSIMIN As Single = 0.0!
    Private Const PSIMAX As Single = 1.0!
    ''' <summary>
    ''' These Font fields stay Nothing until they are assigned, so any drawing code that uses them
    ''' must run after that assignment.
    ''' </summary>
    Private FontNormal As Font
    Private FontIndice As Font
    Private FontSymbol As Font
    ''' <summary>
    ''' As a .NET custom numeric format, "0.000" always shows three decimals and at least one
    ''' integer digit. For example, 1.5 becomes "1.500" and 0.35 becomes "0.350".
    ''' </summary>
    Private fReel As String = "0.000"
    ''' <summary>
    ''' The upper bound is 5, so the array has six slots, indexes 0 through 5. Every slot is Nothing
    ''' until an ErrorProvider is stored in it.
    ''' </summary>
    Private tabErrPsi(5) As ErrorProvider
    ''' <summary>
    ''' A single gray Pen with the default width of 1 is created with the form and kept for the
    ''' form's lifetime, rather than being created each time it is used.
    ''' </summary>
    Private MyPen As New Pen(Color.Gray)
    Private strCategory As String
    ''' <summary>
    ''' Point is a structure, so each of these fields holds its own copy of an X and Y pair,
    ''' starting at (0, 0). Changing a control's Location later does not change a value already
    ''' stored here.
    ''' </summary>
    Private Rem_txtGammaP As Point
    Private Rem_txtGammaS As Point
    Private Rem_txtGammaV2 As Point
    Private Rem_imgGammaV2 As Point
    Private Rem_imgGammaP As Point
    Private Rem_imgGammaS As Point

    ''' <summary>
    ''' VB runs the implicit base constructor first, then the field initializers above (fReel,
    ''' tabErrPsi, MyPen), then InitializeComponent. The controls only exist once
    ''' InitializeComponent has returned, so any code added here that touches a control must come
    ''' after that call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The disposing flag is True only on an explicit Dispose call. When the finalizer calls
        ' this method instead, the contained components are left alone, because they may already
        ' have been finalized.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base Dispose runs on both paths, so the form's own resources are released whether or
        ' not components was set.
        MyBase.Dispose(disposing)
    End Sub

End Class
