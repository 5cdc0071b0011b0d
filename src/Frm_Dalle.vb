<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Frm_Dalle
    Inherits System.Windows.Forms.Form

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    Friend WithEvents img_Rebar As System.Windows.Forms.PictureBox
    Friend WithEvents Err_FyS As System.Windows.Forms.ErrorProvider
    Friend WithEvents grp_ArmaBac As System.Windows.Forms.GroupBox
    Friend WithEvents chk_ArmaBac As System.Windows.Forms.CheckBox
    Friend WithEvents etq_YBac As System.Windows.Forms.Label
    Friend WithEvents etq_UnitFyPRappel As System.Windows.Forms.Label
    Friend WithEvents txt_FyPRappel As System.Windows.Forms.TextBox
    Friend WithEvents etq_FyPRappel As System.Windows.Forms.Label
    Friend WithEvents etq_UnitFyP As System.Windows.Forms.Label
    Friend WithEvents txt_FyP As System.Windows.Forms.TextBox
    Friend WithEvents etq_FyP As System.Windows.Forms.Label
    Friend WithEvents Err_FyP As System.Windows.Forms.ErrorProvider
    Friend WithEvents etq_Unit_hpg As System.Windows.Forms.Label
    Friend WithEvents txt_hpg As System.Windows.Forms.TextBox
    Friend WithEvents etq_hpg As System.Windows.Forms.Label
    Friend WithEvents Err_BacHpg As System.Windows.Forms.ErrorProvider

    ' >>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>
    ' >>>>> CONSTANTES PRIVEES
    ' >>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>

    ' Epaisseur dalle
    Private Const EPMIN As Double = 0.001, EPMAX As Double = 10.0

    ' Dimensions bac
    Private Const BACDIMMIN As Double = 0.001

    ' Bac TRAPEZOIDAL
    Private Const DENSITEMAX As Double = 2500.0, DENSITELEGERMAX As Double = 2000.0
    ''' <summary>
    ''' Normal-weight density runs from DENSITEMIN to DENSITEMAX, 2000 to 2500. The lightweight
    ''' ceiling DENSITELEGERMAX equals DENSITEMIN, so the two ranges meet at 2000 with no gap
    ''' between them.
    ''' </summary>
    Private Const DENSITEMIN As Double = 2000.0
    ''' <summary>
    ''' Unlike every other bound here, this lightweight density floor is a mutable field rather than
    ''' a Const, and it holds 0 until assigned. The two Const values declared under the expert
    ''' heading, 1750 and 800, are the only lightweight floors defined here.
    ''' </summary>
    Private DensiteLegerMin As Double
    ''' <summary>
    ''' The shrinkage limits are compile-time constants like the density limits, so changing them
    ''' means rebuilding.
    ''' </summary>
    Private Const RETRAITMIN As Double = 200.0, RETRAITMAX As Double = 500.0

    ' Bac EXPERT
    Private Const DENSITELEGERMINMODENORMAL As Double = 1750.0, DENSITELEGERMINMODEEXPERT As Double = 800.0

    ' Armatures bac EXPERT
    Private Const FYMAX As Double = 1000, FYMIN As Double = 0.0

    ' Longueurs podalisation zone 1, 2 et 3 EXPERT
    Private Const LZONEMIN As Double = 1.0, ZONESPACINGMAX As Double = 0.8

    ' >>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>
    ' >>>>> VARIABLES PRIVÉES
    ' >>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>

    ' Couleurs
    Private ColorError As Drawing.Color = Drawing.Color.Red
    ''' <summary>
    ''' ColorOK and ColorError are plain Color values, black and red, set per instance. ColorStud,
    ''' Crimson, is a separate red shade, so it can be told apart from the error colour.
    ''' </summary>
    Private ColorOK As Drawing.Color = Drawing.Color.Black
    ''' <summary>
    ''' ColorFixe is the only colour wrapped in Cls_Couleurs, built from LightGray. It is created
    ''' once with the form and shared by every use within this instance.
    ''' </summary>
    Private ColorFixe As New Cls_Couleurs(System.Drawing.Color.LightGray)
    Private ColorStud As Drawing.Color = Drawing.Color.Crimson

    ' Dictionnaire des bacs
    Private ListeBac As New Dictionary(Of String, Cls_Bac)
    ' Dictionnaire des goujons
    Private ListeGoujon As New Dictionary(Of String, Cls_Connecteur)
    ''' <summary>
    ''' Hilti connectors and studs share the Cls_Connecteur type but live in separate dictionaries,
    ''' so the same key can appear in both. Keys compare case-sensitively by default, and Add throws
    ''' on a duplicate key while the indexer overwrites the existing entry.
    ''' </summary>
    Private ListeHilti As New Dictionary(Of String, Cls_Connecteur)

    ' Formulaire en mode Wizzard
    Private lWizard As Boolean

    ' Pour arrêter le recalcul des classes de beton (ex : au moment du changement de beton léger on ne veut pas que le beton léger soit recalculé)
    Private lBuild As Boolean
    ''' <summary>
    ''' This is a second build flag, separate from lBuild, so the two guards can be raised and
    ''' lowered independently. Both start False.
    ''' </summary>
    Private lBuildZ As Boolean

    ' Descriptions des boutons
    Private strOK As String, strNext As String, strCancel As String, strPrev As String

    ' Descriptions des erreurs
    Private strErreurSaisie As String, strStud As String
    ''' <summary>
    ''' Maps a string key to an error text and starts empty. Reading a missing key through the
    ''' indexer throws KeyNotFoundException, whereas TryGetValue returns False.
    ''' </summary>
    Private BlocErreur As New Dictionary(Of String, String)

    ' Bloc text
    Private strDisposition As String, strRib As String, strRibs As String, strEspacement As String

    ' Variable Bac (Nervure or not)
    Private VariableBac As Cls_Bac.Enu_VariablesBac = Cls_Bac.Enu_VariablesBac.Aucune

    ' Couleur des textbox bac
    Private ColorTxtBacBase As Drawing.Color, ColorTxtBacDim As Drawing.Color

    ''' <summary>
    ''' An Integer index starting at 0. VB's default would give the same value, so the initializer
    ''' only makes the start explicit.
    ''' </summary>
    Private IndiceBac As Integer = 0

    ' Tableaux contenant les différents controls
    Private tabTxt_ZonLongueur(2) As TextBox ' Longueur zones de podalisation
    ''' <summary>
    ''' VB array sizes are upper bounds, so (2) gives three slots, 0 to 2, one per zone 1 to 3, and
    ''' slot i maps to zone i + 1. Every slot holds Nothing until filled, so accessing a member of a
    ''' slot before then raises a NullReferenceException.
    ''' </summary>
    Private tabTxt_ZonSpacing(2) As TextBox ' Espacement zones de podalisation
    Private tabCmb_NbRows(2) As ComboBox ' Nombre de rangés d'armatures
    ''' <summary>
    ''' This array has the same three slots, 0 to 2, as the zone arrays above, and its slots are
    ''' likewise Nothing until assigned.
    ''' </summary>
    Private tabCmb_PasRib(2) As ComboBox ' Espacement des nervures

    ' Instance de la dalle
    Private MyDalle As New cls_Dalle

    ' Dalle avec ou sans prédalle
    Private lPreDalle As Boolean

    ''' <summary>
    ''' By the time this body starts, the field initializers above have already run, because VB
    ''' executes them right after the base constructor. The dictionaries, colours and MyDalle
    ''' therefore already exist, while the WithEvents control fields stay Nothing until
    ''' InitializeComponent assigns them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is False when Dispose is reached from the finalizer, and managed components
        ' are then left alone because they may already have been finalized. components stays
        ' Nothing when the form holds no container-tracked component, which is why it is tested.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base Dispose is always called, whatever disposing is, so the base Form can release
        ' its window handle and child controls.
        MyBase.Dispose(disposing)
    End Sub

End Class
