Option Strict Off
Option Explicit On

Imports System.Drawing.Color
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Drawing.SystemIcons
Imports System.Security


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Frm_DecoupeLWO
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base Form release its handle and child controls even if
        ' disposing the component container throws.
        Try
            ' The container is only disposed on an explicit Dispose call. When the finalizer calls
            ' with disposing False, other managed objects may already be finalized. The Nothing
            ' test covers a form whose designer code put no component in the container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents etq_Help As System.Windows.Forms.Label
    Friend WithEvents img_SpecialBtn As System.Windows.Forms.PictureBox
    Friend WithEvents Pan_Help As System.Windows.Forms.Panel
    Friend WithEvents etq_ContenuHelp4 As System.Windows.Forms.Label
    Friend WithEvents etq_ContenuHelp3 As System.Windows.Forms.Label
    Friend WithEvents etq_ContenuHelp2 As System.Windows.Forms.Label
    Friend WithEvents etq_ContenuHelp1 As System.Windows.Forms.Label
    Friend WithEvents ToolStrip_AjouteRectangulaire As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStrip_SupprimeTous As System.Windows.Forms.ToolStripButton
    Friend WithEvents ImageList As System.Windows.Forms.ImageList
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStrip_SelectPrevious As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStrip_SelectNext As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStrip_Unselect As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStrip_SelectFirst As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStrip_SelectLast As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStrip_DupplicateG As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStrip_DupplicateD As System.Windows.Forms.ToolStripButton
    Friend WithEvents etq_Spy As System.Windows.Forms.Label
    Friend WithEvents ToolStrip_RepeterDup As System.Windows.Forms.ToolStripButton
    Friend WithEvents Pan_Dupplique As System.Windows.Forms.Panel
    Friend WithEvents etq_TitrePanDup As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txt_DeltaX As System.Windows.Forms.TextBox
    Friend WithEvents cmd_DupCancel As System.Windows.Forms.Button
    Friend WithEvents cmd_DupOK As System.Windows.Forms.Button
    Friend WithEvents etq_SaisieDeltaX As System.Windows.Forms.Label

    ''' <summary>
    ''' Held as Single, so any comparison made against it carries single-precision rounding.
    ''' </summary>
    Const EpsilonX As Single = 0.0001

    'Contraintes
    Dim DistanceMINSEMELLE As Double = LimitesLWO.DistanceSemelleMin
    ''' <summary>
    ''' These limits are copied from LimitesLWO once, when each form instance is constructed,
    ''' because field initializers run then. A later change in LimitesLWO is not seen by a form that
    ''' already exists.
    ''' </summary>
    Dim DistanceMINCONGE As Double = LimitesLWO.DistanceCongeMin
    Dim RatioLSURHACIER As Double = LimitesLWO.AspectRatioMaxRectAcier
    Dim RatioLSURHMIXTE As Double = LimitesLWO.AspectRatioMaxRectMixte
    Dim RatioLSURHACIERRAIDI As Double = LimitesLWO.AspectRatioMaxRectAcierRaidie
    Dim RatioLSURHMIXTERAIDI As Double = LimitesLWO.AspectRatioMaxRectMixteRaidie
    Dim HauteurOUVMIN As Double = LimitesLWO.DimensionOuvMini
    Dim WpostMIN As Double = LimitesLWO.LargeurMontantMin

    ''' <summary>
    ''' This is Int16 rather than Integer. With Option Strict Off, an Integer assigned here converts
    ''' implicitly and throws OverflowException beyond 32767.
    ''' </summary>
    Dim indUnitLocal As Int16 = 2  'Premiere unite de la classe cls_unitPointe => en cm

    ''' <summary>
    ''' Each form instance builds its own beam object with the argument "Local" during construction.
    ''' </summary>
    Dim MyBeam As New Cls_Beam("Local")
    ''' <summary>
    ''' MyOuv starts as Nothing with no array allocated, and nbOuv starts at 0. The array must be
    ''' dimensioned before any element is read.
    ''' </summary>
    Dim MyOuv() As Cls_Ouverture
    Dim nbOuv As Integer

    ''' <summary>
    ''' These indices all start at -1, a value no zero-based array or list index can take.
    ''' </summary>
    Dim iCellMouseMove As Integer = -1
    Dim iCellMouseMovePrev As Integer = -1

    Dim iZoneCoteMMove As Integer = -1
    Dim iZoneCoteMMovePrev As Integer = -1

    Dim iZoneCoteEnSaisie As Integer = -1

    ''' <summary>
    ''' The lists are created per instance, so selections and conflicts never carry over between two
    ''' open forms.
    ''' </summary>
    Dim SelectedCells As New List(Of Integer)
    Dim ConflictCells As New List(Of Integer)

    ''' <summary>
    ''' The coordinates are Single, the type used by PointF and by the Graphics drawing overloads
    ''' that take floating values.
    ''' </summary>
    Dim xSouris As Single
    Dim ySouris As Single
    Dim xReel As Single
    Dim yReel As Single
    Dim yCoteEntraxes As Single
    Dim yCoteMontants As Single

    Dim MyFont As Font
    ''' <summary>
    ''' The four display flags start True, so every display option begins switched on.
    ''' </summary>
    Dim lRepGauche As Boolean = True
    Dim lAffDimensions As Boolean = True
    Dim lAffEntraxes As Boolean = True
    Dim lAffMontants As Boolean = True

    Dim strOk As String
    Dim strNext As String
    Dim strHauteur As String
    Dim strDiametre As String
    Dim str_Circular As String
    Dim str_Rectangular As String
    Dim str_Unites As String

    Dim str_OuvNew As String
    Dim str_OuvModifie As String
    Dim str_OuvDiametre As String
    Dim str_OuvHauteur As String
    Dim str_OuvLargeur As String
    Dim str_OuvPosition As String
    Dim str_OuvExcentricite As String
    Dim str_Confirm As String


    ''' <summary>
    ''' lModify, lBuild and lWizard start False.
    ''' </summary>
    Dim lModify As Boolean
    Dim lDrawConflits As Boolean = True
    Dim lBuild As Boolean
    Dim lWizard As Boolean

    ''' <summary>
    ''' nbSingular takes the fifth entry because arrays are zero-based: tabSingular(4) is 10.
    ''' Reordering the table changes this default. A table with fewer than five entries makes
    ''' construction throw IndexOutOfRangeException.
    ''' </summary>
    Dim tabSingular() As Integer = {4, 6, 8, 9, 10, 12, 16, 20, 25}
    Dim nbSingular As Integer = tabSingular(4)

    ''' <summary>
    ''' The temporary values are Double, matching the limit fields, and start at 0.
    ''' </summary>
    Dim tempDiametre As Double
    Dim tempLargeur As Double
    Dim tempHauteur As Double
    Dim tempXPos As Double
    Dim tempExcentrement As Double

    ''' <summary>
    ''' lDropOuv starts False, and xInitial and xNew start at 0.
    ''' </summary>
    Dim lDropOuv As Boolean = False
    Dim xInitial As Single
    Dim xNew As Single
    ''' <summary>
    ''' Cursor(String) throws when the file is missing or cannot be read as a cursor. These
    ''' initializers run during construction, so the form cannot be created unless both files exist
    ''' in RepACB.BimTemp.
    ''' </summary>
    Dim MyCursor As New Cursor(RepACB.BimTemp & "\FrmMaintien_MoveH.ico")
    Dim MyCursorI As New Cursor(RepACB.BimTemp & "\MovePositionInterdite.ico")

    'Variables lies à la regle
    Dim lRegle As Boolean = True
    Dim xRegle As Single = 0.01

    Dim lSingulier As Boolean = True

    Dim lAttraction As Boolean = True
    Dim xPoints() As Double
    Dim nbPoints As Integer
    Dim dAttraction As Double
    Dim SphereAttractX As Double
    Dim SphereAttractY As Double
    Dim MARGEMIN As Single
    Const FLOU As Single = 5
    Const EPAFF As Single = 6

    'Infos Segments positions possibles pour l'i-ème Ouverture
    Dim NbSegPosOuv As Integer = 0
    ''' <summary>
    ''' xPosOuv has no storage until dimensioned, while NbSegPosOuv starts at 0.
    ''' </summary>
    Dim xPosOuv(,) As Double
    Dim iLastSeg As Integer
    ''' <summary>
    ''' The value -1 lies outside every zero-based index.
    ''' </summary>
    Dim IndiceSeg As Integer = -1

    ''' <summary>
    ''' The duplication segments follow the same pairing: xPosDup has no storage, and NbSegPosDup is
    ''' 0 until set.
    ''' </summary>
    Dim NbSegPosDup As Integer = 0
    Dim xPosDup(,) As Double
    Dim lPosDupG As Boolean = False
    Dim lPosDupD As Boolean = False
    Dim lDupGauche As Boolean = True
    ''' <summary>
    ''' lDupGauche is the only duplication flag that starts True.
    ''' </summary>
    Dim lDejaDup As Boolean = False

    Dim DeltaDup As Single
    Dim IndOuvDup As Integer
    ''' <summary>
    ''' Both duplication cell indices start at -1, outside any zero-based index.
    ''' </summary>
    Dim iCellLastDup As Integer = -1
    Dim iCellOriDup As Integer = -1
    Dim lJustDup As Boolean = False
    Dim lDupEnCours As Boolean = False
    Dim DeltaDupLoc As Single


    ''' <summary>
    ''' This list is created empty for each form instance.
    ''' </summary>
    Dim ZoneCotes As New List(Of struc_ZoneCote)

    ''' <summary>
    ''' iSaisie and xSaisie start at 0, and lEdit starts at False.
    ''' </summary>
    Dim iSaisie As Integer
    Dim xSaisie As Double
    Dim lEdit As Boolean

    ''' <summary>
    ''' Both bounds start at 0, an empty range, until assigned.
    ''' </summary>
    Dim ValSaisieMax As Double
    Dim ValSaisieMin As Double

    Dim MyParAff As strAffichage
    ''' <summary>
    ''' sWI and sHI are Single and start at 0.
    ''' </summary>
    Dim sWI As Single
    Dim sHI As Single

    ''' <summary>
    ''' MyBrushFond starts as Nothing. ColorTextBox is a Color structure, so it starts as
    ''' Color.Empty.
    ''' </summary>
    Dim MyBrushFond As System.Drawing.Brush
    Dim ColorTextBox As System.Drawing.Color

    ''' <summary>
    ''' Both flags start False.
    ''' </summary>
    Dim lMouseOnSpcBtn As Boolean = False
    Dim lShowHelp As Boolean = False

    Public Sub New()
        InitializeComponent()
    End Sub

End Class
