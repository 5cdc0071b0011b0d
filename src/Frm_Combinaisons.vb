<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Frm_Combinaisons
    Inherits System.Windows.Forms.Form

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    Friend WithEvents etq_Feu05_G As System.Windows.Forms.Label
    Friend WithEvents etq_Feu04_Q2 As System.Windows.Forms.Label
    Friend WithEvents txt_Feu04_GQ2 As System.Windows.Forms.TextBox
    Friend WithEvents txt_Feu04_GQ1 As System.Windows.Forms.TextBox
    Friend WithEvents etq_Feu04_Q1 As System.Windows.Forms.Label
    Friend WithEvents txt_Feu04_GG As System.Windows.Forms.TextBox
    Friend WithEvents etq_Feu04_G As System.Windows.Forms.Label
    Friend WithEvents img_Feu_Eq05 As System.Windows.Forms.PictureBox
    Friend WithEvents img_Feu_Eq04 As System.Windows.Forms.PictureBox
    Friend WithEvents chk_FeuCombinaison05 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_FeuCombinaison04 As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' The fire ErrorProviders are declared out of order, but they still give one provider to each
    ''' of the six txt_Feu04 and txt_Feu05 boxes.
    ''' </summary>
    Friend WithEvents Err_GQ2Feu05 As System.Windows.Forms.ErrorProvider
    Friend WithEvents Err_GGFeu04 As System.Windows.Forms.ErrorProvider
    Friend WithEvents Err_GQ1Feu04 As System.Windows.Forms.ErrorProvider
    Friend WithEvents Err_GQ2Feu04 As System.Windows.Forms.ErrorProvider
    Friend WithEvents Err_GGFeu05 As System.Windows.Forms.ErrorProvider
    Friend WithEvents Err_GQ1Feu05 As System.Windows.Forms.ErrorProvider
    ''' <summary>
    ''' Each construction group holds two combinations. Only combination 02 has factor boxes, for G
    ''' and QC, as the etq_ELCU02 and etq_ELCS02 label names show.
    ''' </summary>
    Friend WithEvents Grp_ConstructionELU As System.Windows.Forms.GroupBox
    Friend WithEvents txt_ConstructionELUGQC As System.Windows.Forms.TextBox
    Friend WithEvents etq_ELCU02_QC As System.Windows.Forms.Label
    Friend WithEvents txt_ConstructionELUGG As System.Windows.Forms.TextBox
    Friend WithEvents etq_ELCU02_G As System.Windows.Forms.Label
    Friend WithEvents img_ConstructionELU_Eq02 As System.Windows.Forms.PictureBox
    Friend WithEvents img_ConstructionELU_Eq01 As System.Windows.Forms.PictureBox
    Friend WithEvents chk_CombiELUConstruction02 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_CombiELUConstruction01 As System.Windows.Forms.CheckBox
    Friend WithEvents Grp_ConstructionELS As System.Windows.Forms.GroupBox
    Friend WithEvents txt_ConstructionELSGQC As System.Windows.Forms.TextBox
    Friend WithEvents etq_ELCS02_QC As System.Windows.Forms.Label
    Friend WithEvents txt_ConstructionELSGG As System.Windows.Forms.TextBox
    Friend WithEvents etq_ELCS02_G As System.Windows.Forms.Label
    Friend WithEvents img_ConstructionELS_Eq02 As System.Windows.Forms.PictureBox
    Friend WithEvents img_ConstructionELS_Eq01 As System.Windows.Forms.PictureBox
    Friend WithEvents chk_CombiELSConstruction02 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_CombiELSConstruction01 As System.Windows.Forms.CheckBox
    Friend WithEvents grp_AnnonceNonMixte As System.Windows.Forms.GroupBox
    Friend WithEvents etq_AnnonceNonMixte As System.Windows.Forms.Label
    ''' <summary>
    ''' These four ErrorProviders cover the four construction factor boxes, GG and GQC for each of
    ''' ELCU and ELCS.
    ''' </summary>
    Friend WithEvents Err_GQCELCS As System.Windows.Forms.ErrorProvider
    Friend WithEvents Err_GGELCU As System.Windows.Forms.ErrorProvider
    Friend WithEvents Err_GQCELCU As System.Windows.Forms.ErrorProvider
    Friend WithEvents Err_GGELCS As System.Windows.Forms.ErrorProvider

    ''' <summary>
    ''' As a Boolean field, lWizard is False until code sets it.
    ''' </summary>
    Private lWizard as Boolean

#Region ""
    ''' <summary>
    ''' Dim at class level declares Private fields, so these four strings can be reached only inside
    ''' the form. They hold Nothing until assigned.
    ''' </summary>
    Dim strOK As String
    Dim strNext As String
    Dim strCancel As String
    Dim strPrev As String
#End Region

#Region "Personnalisation de l'affichage du TabControl"
    ''' <summary>
    ''' lBuild and lConstruction start as False, like every Boolean field.
    ''' </summary>
    Private lBuild As Boolean
    Private lConstruction As Boolean
    Private FontNormal As Font
    Private FontIndice As Font
    Private FontSymbol As Font
    ''' <summary>
    ''' In VB one As clause covers every name in the list, so all four of MyBrush, MyBrushBlue,
    ''' MyBrushFond and MyBrushNoFond are typed Brush. Each is Nothing until assigned.
    ''' </summary>
    Private MyBrush, MyBrushBlue, MyBrushFond, MyBrushNoFond As Brush
    Private MyBrushUnSelected As Brush
    Private BrushBlue, BrushBlack As Brush
    ''' <summary>
    ''' ColorSelect and ColorFontUnSelected get fixed values here. ColorUnSelect has no initializer,
    ''' so it holds the Color structure's default, Color.Empty, until code assigns it.
    ''' </summary>
    Private ColorSelect As Color = Color.LightGray
    Private ColorUnSelect As Color
    Private ColorFontUnSelected As Color = Color.Gray

#End Region

#Region "Déclarations des variables"
    ''' <summary>
    ''' An array bound of 5 gives six elements, indices 0 to 5. That count matches the six
    ''' chk_ELUCombinaison boxes.
    ''' </summary>
    Dim lSelectELU(5) As Boolean                'Liste des flags de combinaisons sélectionnées (ELU)
    ''' <summary>
    ''' This declaration creates a two-slot array whose slots are Nothing. Each List(Of Double) must
    ''' be created and assigned before Add or indexing, or a NullReferenceException follows.
    ''' </summary>
    Dim CoefCombELU(1) As List(Of Double)      'Collection des coefficients de combinaisons (ELU)  0 = Min - 1 = Max
    ''' <summary>
    ''' This is again six flags, indices 0 to 5, matching the six chk_ELSCombinaison boxes.
    ''' </summary>
    Dim lSelectELS(5) As Boolean                'Liste des flags de combinaisons sélectionnées (ELS)
    Dim CoefCombELS(1) As List(Of Double)       'Collection des coefficients de combinaisons (ELS) 0 = Min - 1 = Max
    ''' <summary>
    ''' The fire array also has six slots, 0 to 5.
    ''' </summary>
    Dim lSelectFeu(5) As Boolean                'Liste des flags de combinaisons sélectionnées (FEU)
    Dim CoefCombFeu(1) As List(Of Double)       'Collection des coefficients de combinaisons (FEU) 0 = Normal - 1 = Accidentel
    ''' <summary>
    ''' A bound of 1 gives two flags, one for each of chk_CombiELUConstruction01 and 02. The same
    ''' holds for lSelectELCS below with its two construction checkboxes.
    ''' </summary>
    Dim lSelectELCU(1) As Boolean               'Liste des flags de combinaisons sélectionnées (ELCU)
    ''' <summary>
    ''' This is a single list rather than a Min/Max pair like the ELU and ELS arrays. It stays
    ''' Nothing until a List(Of Double) is assigned.
    ''' </summary>
    Dim CoefCombELCU As List(Of Double)         'Collection des coefficients de combinaisons (ELCU)
    Dim lSelectELCS(1) As Boolean               'Liste des flags de combinaisons sélectionnées (ELCS)
    Dim CoefCombELCS As List(Of Double)         'Collection des coefficients de combinaisons (ELCS)
    ''' <summary>
    ''' The two constants mark -2.0 and 2.0, a span of 4.0. Because they are class-level Const,
    ''' their values are fixed at compile time and are Private to the form.
    ''' </summary>
    Const COEFMIN As Double = -2.0
    Const COEFMAX As Double = 2.0
#End Region

    ''' <summary>
    ''' InitializeComponent must run first. Every control field above stays Nothing until it assigns
    ''' them, and the WithEvents handlers attach only at that assignment.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is True only on an explicit Dispose call. The components container may be
        ' Nothing, hence the AndAlso guard that skips the call without faulting.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs on both paths, whether or not components was disposed, so the form's
        ' own handle and controls are always released.
        MyBase.Dispose(disposing)
    End Sub

End Class
