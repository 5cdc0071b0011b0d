Imports ACB.Cls_Element
Imports ACB.Cls_Noeud
Imports LorlaZo.fctConv
Imports LorlaZo.Mod_ToolBox

''' <summary>
''' Formulaire permettant de déterminer les charges appliquées sur la structure
''' </summary>
''' <remarks></remarks>
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Frm_Charges
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent creates and lays out the designer controls. Until it returns, every
    ''' WithEvents control field below is Nothing, so any code that touches a control must run after
    ''' this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is disposed only on an explicit Dispose (disposing True), not from the
        ' finalizer. It is also skipped when no container was ever created, because components is
        ' then Nothing.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs on every path, including when components is Nothing, so the form's
        ' own handles are always released.
        MyBase.Dispose(disposing)
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    Friend WithEvents etq_OrientationFS As System.Windows.Forms.Label
    Friend WithEvents etq_UnitLargeurFS As System.Windows.Forms.Label
    Friend WithEvents txt_LargeurFS As System.Windows.Forms.TextBox
    Friend WithEvents etq_LargeurFS As System.Windows.Forms.Label
    Friend WithEvents etq_UnitFS As System.Windows.Forms.Label
    Friend WithEvents txt_ChargeFS As System.Windows.Forms.TextBox
    Friend WithEvents etq_ChargeSurfacique As System.Windows.Forms.Label
    Friend WithEvents cmb_OrientationFS As System.Windows.Forms.ComboBox
    Friend WithEvents grp_SelectionCharge As System.Windows.Forms.GroupBox
    Friend WithEvents etq_UnitResultante As System.Windows.Forms.Label
    Friend WithEvents txt_Resultante As System.Windows.Forms.TextBox
    Friend WithEvents etq_Resultante As System.Windows.Forms.Label
    Friend WithEvents txt_GTitre As System.Windows.Forms.TextBox
    Friend WithEvents txt_GSymbole As System.Windows.Forms.TextBox
    Friend WithEvents opt_G As System.Windows.Forms.RadioButton
    Friend WithEvents txt_QcTitre As System.Windows.Forms.TextBox
    Friend WithEvents txt_QCSymbole As System.Windows.Forms.TextBox
    Friend WithEvents opt_Qc As System.Windows.Forms.RadioButton
    Friend WithEvents txt_Q2Titre As System.Windows.Forms.TextBox
    Friend WithEvents txt_Q2Symbole As System.Windows.Forms.TextBox
    Friend WithEvents opt_Q2 As System.Windows.Forms.RadioButton
    Friend WithEvents txt_Q1Titre As System.Windows.Forms.TextBox
    Friend WithEvents txt_Q1Symbole As System.Windows.Forms.TextBox
    Friend WithEvents opt_Q1 As System.Windows.Forms.RadioButton
    Friend WithEvents Err_Q1Symbol As System.Windows.Forms.ErrorProvider
    Friend WithEvents Err_Q2Symbol As System.Windows.Forms.ErrorProvider
    Friend WithEvents Err_Q1Titre As System.Windows.Forms.ErrorProvider
    Friend WithEvents Err_Q2Titre As System.Windows.Forms.ErrorProvider
    Friend WithEvents btn_EffortN As System.Windows.Forms.ToolStripButton
    Friend WithEvents txt_OrientationPP As System.Windows.Forms.TextBox
    Friend WithEvents cmd_InfoPP As System.Windows.Forms.Button
    Friend WithEvents etq_Test As System.Windows.Forms.Label
    Friend WithEvents img_Warning As System.Windows.Forms.PictureBox
    Friend WithEvents ToolTipWarning As System.Windows.Forms.ToolTip
    Friend WithEvents img_WarningForces As System.Windows.Forms.PictureBox
    Friend WithEvents pan_Warning As System.Windows.Forms.Panel
    Friend WithEvents etq_WarningMain As System.Windows.Forms.Label
    Friend WithEvents etq_Warning As System.Windows.Forms.Label

#Region "OPTIONS"

    ''' <summary>
    ''' PSI0MIN and PSI0MAX are the paired Single constants 0 and 1.
    ''' </summary>
    Const PSI0MIN As Single = 0
    Const PSI0MAX As Single = 1
    ''' <summary>
    ''' Lengths, forces and moments each get their own pair of constants: NBSIGN is 4 and NBMAXDIGIT
    ''' is 3 for all three. Changing one pair leaves the other quantities unchanged.
    ''' </summary>
    Const NBSIGNLONGUEUR As Integer = 4
    Const NBMAXDIGITLONGUEUR As Integer = 3
    Const NBSIGNFORCE As Integer = 4
    Const NBMAXDIGITFORCE As Integer = 3
    Const NBSIGNMOMENT As Integer = 4
    Const NBMAXDIGITMOMENT As Integer = 3
    ''' <summary>
    ''' lDRAWRAIDISSAGE is a compile-time constant set to False, so any branch tested on it is fixed
    ''' at build time and cannot be switched while the form is running.
    ''' </summary>
    Const lDRAWRAIDISSAGE As Boolean = False

#End Region

#Region "VARIABLES"

    ''' <summary>
    ''' Both strings start as Nothing and stay that way until the form assigns them.
    ''' </summary>
    Dim strOk As String, strNext As String
    'PALETTES
    Dim ColorFixe As New Cls_Couleurs(Color.LightGray)
    Dim ColorSelect As New Cls_Couleurs(Color.Orange)
    ''' <summary>
    ''' ColorPP is a plain Color value, not a Cls_Couleurs palette like the two fields above.
    ''' </summary>
    Dim ColorPP As Color = Color.LightSkyBlue
    Dim lWizard As Boolean
    Dim lBuild As Boolean
    Dim lCourbe As Boolean
    Dim RCourbure As Double
    Dim HMembSup As Double
    Dim AnglePoutreCourbe As Double
    'AFFICHAGE
    Dim tab_Affiche() As Boolean = {False, False, False, False}
    Dim dAttraction As Single
    ''' <summary>
    ''' FLOU and EPAFF are Single constants with the values 5 and 6. EpSymb, on the next lines, is a
    ''' variable of the same type.
    ''' </summary>
    Const FLOU As Single = 5
    Const EPAFF As Single = 6
    Dim EpSymb As Single
    ''' <summary>
    ''' Both cursors are loaded from icon files under RepACB.BimTemp while the field initializers
    ''' run, which happens before InitializeComponent. If either file is absent, the Cursor
    ''' constructor throws and the form cannot be created.
    ''' </summary>
    Dim MyCursor As New Cursor(RepACB.BimTemp & "\" & "FrmChargement_MoveH.ico")
    Dim MyCursorV As New Cursor(RepACB.BimTemp & "\" & "FrmChargement_MoveV.ico")
    Dim lDropComp As Boolean = False
    ''' <summary>
    ''' The xSouris and ySouris pair is Single, while the xReel and yReel pair on the next line is
    ''' Double, so moving values from one pair to the other changes precision.
    ''' </summary>
    Dim xSouris As Single, ySouris As Single
    Dim xReel As Double, yReel As Double
    Dim xInitial As Double, xNew As Double, yInitial As Double, yNew As Double, xForceRef As Double

    ''' <summary>
    ''' Both indices start at -1, a value outside any zero-based array, so at startup they match no
    ''' element.
    ''' </summary>
    Dim iForceM As Integer = -1, iPrevForceM As Integer = -1
    Dim lSelectNormal As Boolean = False, lPrevSelectNormal As Boolean = False
    ''' <summary>
    ''' iLineic and iLineicG start at -1. iPrevLineic and iPrevLineicG have no initializer and so
    ''' default to 0, which means each current index differs from its previous index when the form
    ''' opens.
    ''' </summary>
    Dim iLineic As Integer = -1, iLineicG As Integer = -1, iPrevLineic As Integer, iPrevLineicG As Integer
    ''' <summary>
    ''' lRegle starts True and xRegle starts at 0.01.
    ''' </summary>
    Dim lRegle As Boolean = True, xRegle As Double = 0.01

    Dim lSingulier As Boolean = True, lAttraction As Boolean = False
    ''' <summary>
    ''' xPoints is declared without bounds, so it stays Nothing until it is sized with ReDim.
    ''' nbPoints defaults to 0.
    ''' </summary>
    Dim xPoints() As Double, nbPoints As Integer
    Dim lMoment As Boolean = False, lShear As Boolean = False, lNormal As Boolean = False, lDiagramme As Boolean = False
    Dim lPonctual As Boolean = True, lLinear As Boolean = True
    'Réactions
    'Efforts internes
    Dim ReactionsH(1) As Double, ReactionsZ(1) As Double
    ''' <summary>
    ''' xSection and Moments are unsized one-dimensional arrays. EffortsV and EffortsN are unsized
    ''' two-dimensional arrays. All of them stay Nothing until ReDim.
    ''' </summary>
    Dim xSection() As Double, nSections As Integer
    Dim Moments() As Double, EffortsV(,) As Double, EffortsN(,) As Double
    Dim Alpha As Double, Beta As Double, Gamma As Double, Portee As Double
    'Cotes
    Dim kSigne As Double, hSupO As Double, hInfO As Double, hSupE As Double, hInfE As Double
    'Forces ponctuelles

    Dim tabTxt_FInd() As TextBox, tabTxt_FxPos() As TextBox, tabTxt_FValue() As TextBox
    Dim tabCmb_FOrient() As ComboBox
    Dim tabErr_FxPos() As ErrorProvider, tabErr_FValue() As ErrorProvider
    ''' <summary>
    ''' nFmax is an ordinary variable starting at 8, not a constant, so code in the form can change
    ''' it.
    ''' </summary>
    Dim nFmax As Integer = 8

    Dim strNormal As String, strVertical As String
    Dim kLineic As Double, UnitLineic As String
    'CHARGE LINEIQUE
    Dim tabTxt_QInd() As TextBox
    Dim tabTxt_Qx1Pos() As TextBox, tabTxt_Qx2Pos() As TextBox
    Dim tabTxt_Q1Value() As TextBox, tabTxt_Q2Value() As TextBox
    Dim tabCmb_QOrient() As ComboBox
    Dim tabErr_Qx1Pos() As ErrorProvider, tabErr_Qx2Pos() As ErrorProvider
    Dim tabErr_Q1Value() As ErrorProvider, tabErr_Q2Value() As ErrorProvider
    ''' <summary>
    ''' nQmax is likewise a variable starting at 4, not a constant.
    ''' </summary>
    Dim nQmax As Integer = 4
    ''' <summary>
    ''' The declared bound of 2 gives three strings, at indices 0 to 2.
    ''' </summary>
    Dim strQOrient(2) As String
    'MOMENTS
    Dim kMoment As Double, UnitMoment As String
    'CHARGE SURFACIQUE
    Dim kSurfacic As Double, UnitSurfacic As String, LargeurFS As Double
    'PRECISION
    Dim EPSILON As Double
    ''' <summary>
    ''' lAutoPP is the only Public field in the form, so code outside the form can read and write
    ''' it.
    ''' </summary>
    Public lAutoPP As Boolean
    Dim lPoidsPropreG As Boolean
    Dim iCasPP As Integer
    Dim strWarning As String
    Dim strWarnPonctualF As String, strWarnNormalF As String
    'Paramètres d'affichage
    Dim MyParAff As strAffichage
    ''' <summary>
    ''' ColorDeg starts as Cornsilk. MyParAff, just above it, is a strAffichage value with no
    ''' initializer.
    ''' </summary>
    Dim ColorDeg As Color = Color.Cornsilk
    'FLECHES
    Dim tabAffFleche() As strucAffFleche
    ''' <summary>
    ''' tabAffNormal holds two strucAffFleche entries, at indices 0 and 1. tabAffLineic, on the next
    ''' line, is a two-dimensional array left unsized.
    ''' </summary>
    Dim tabAffNormal(1) As strucAffFleche
    Dim tabAffLineic(,) As strucAffFleche
    Dim lSelectF As Boolean = True
    Dim SphereAttract As Single
    ''' <summary>
    ''' lMAJSphere starts True. SphereAttract, on the line above, defaults to 0.
    ''' </summary>
    Dim lMAJSphere As Boolean = True
    Dim nTroncons As Integer
    Dim nMiddle As Integer
    'TEXTE
    Dim MyFont As Font
    Dim xLegende As Single
    Dim iCas As Integer = 0
    ''' <summary>
    ''' Each form instance creates its own empty list of Cls_Chargement here, and iCas, just above,
    ''' starts at 0.
    ''' </summary>
    Dim MyCharges As New List(Of Cls_Chargement)

    ''' <summary>
    ''' lValidQ and lValidQTitre are each two-element Boolean arrays, indices 0 and 1, with both
    ''' entries starting True.
    ''' </summary>
    Dim lValidQ() As Boolean = {True, True}                            '|
    Dim strFalseSymbol As String                                        '|
    Dim strDefinirSymbol As String                                      '|Propriétées provenant de la structure LorlaZo
    Dim nbLoadCases As Integer                                          '|
    Dim lValidQTitre() As Boolean = {True, True}                            '|
    Dim strFalseTitre As String                                        '|
    Dim strDefinirTitre As String                                      '|
    ''' <summary>
    ''' SLResultV is a Single field that defaults to 0.
    ''' </summary>
    Dim SLResultV As Single

#End Region

End Class
