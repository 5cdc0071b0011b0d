<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_LorlaZo
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    Friend WithEvents BarreMenuMain As System.Windows.Forms.MenuStrip
    Friend WithEvents ToolsMain As System.Windows.Forms.ToolStrip
    Friend WithEvents MenuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuFileNew As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImgListMain As System.Windows.Forms.ImageList
    Friend WithEvents ToolStrip_Nouveau As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStrip_Section As System.Windows.Forms.ToolStripButton
    Friend WithEvents MenuFileOpen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuFileSave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuFileSaveAs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuMemoire01 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuMemoire02 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuMemoire03 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuMemoire04 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuMemoire05 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuMemoire06 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuMemoire07 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuMemoire08 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuMemoire09 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuMemoire10 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuFileExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuOutils As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuOutilsOptions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuAbout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FileSeparateur0Menu As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents FileSeparateur1Menu As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Btn_PriroNor As System.Windows.Forms.ToolStripButton
    Friend WithEvents HelpProviderForm As System.Windows.Forms.HelpProvider
    Friend WithEvents ToolStrip_Chargement As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStrip_Geometrie As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents img_Main As System.Windows.Forms.PictureBox
    Friend WithEvents OpenFileDialogMain As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialogMain As System.Windows.Forms.SaveFileDialog
    Friend WithEvents etq_TipInfo As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents etq_TipPosition As System.Windows.Forms.Label
    Friend WithEvents ContextMenuOuvertures As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MenuStripFilledCell As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuEditer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuEditerBaseGoujons As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuEditerBaseBacs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip_Dalle As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStrip_References As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStrip_OOblongue As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStrip_Ouvertures As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuOutilsParametresDecoupe As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip_Maintiens As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStrip_NoteDeCalcul As System.Windows.Forms.ToolStripButton
    Friend WithEvents MenuOutilsLimitations As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip_Combinaisons As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStrip_Calcul As System.Windows.Forms.ToolStripButton
    Friend WithEvents MenuEditerBaseHILTI As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuEditerBaseProfiles As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip_Implantation As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_GammaFacteurs As System.Windows.Forms.ToolStripButton
    Friend WithEvents MenuOutilsGamma As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuOutilsNorme As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btn_Decoupe As System.Windows.Forms.ToolStripButton
    Friend WithEvents HScrollBar As System.Windows.Forms.HScrollBar
    Friend WithEvents ToolBarGraphique As System.Windows.Forms.ToolStrip
    Friend WithEvents Btn_ZoomPlus2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents Btn_ZoomMoins2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents Btn_NoZoom2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents VScrollBar As System.Windows.Forms.VScrollBar
    Friend WithEvents Btn_Expert As System.Windows.Forms.ToolStripButton
    Friend WithEvents TlbGraphiqueSeparatorExpert As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Btn_Cotations As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PanelMain As System.Windows.Forms.Panel
    Friend WithEvents etq_Test As System.Windows.Forms.Label
    Friend WithEvents etq_Info2 As System.Windows.Forms.Label
    Friend WithEvents etq_Info3 As System.Windows.Forms.Label
    Friend WithEvents etq_Reach As System.Windows.Forms.Label
    Friend WithEvents etq_Red As System.Windows.Forms.Label
    Friend WithEvents etq_Info As System.Windows.Forms.Label
    Friend WithEvents etq_Scroll As System.Windows.Forms.Label
    Friend WithEvents PanelTest As System.Windows.Forms.Panel
    Friend WithEvents Btn_AfficheSupport As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Btn_Copy As System.Windows.Forms.ToolStripButton
    Friend WithEvents ContextMenuOnglets As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CtxMnu_Dupliquer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CtxMnu_Fermer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CtxMnu_Save As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuFileImport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuFileImportFileACB As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Btn_Close As System.Windows.Forms.Button
    Friend WithEvents ToolTip_BtnClose As System.Windows.Forms.ToolTip
    Friend WithEvents Btn_NumerotationOuvertures As System.Windows.Forms.ToolStripButton
    Friend WithEvents Btn_NormeAcier As System.Windows.Forms.ToolStripButton
    Friend WithEvents Btn_DrawConnexion As System.Windows.Forms.ToolStripButton
    Friend WithEvents MenuOptionsLimitationsPhysiques As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Btn_TEST As System.Windows.Forms.ToolStripButton
    Friend WithEvents MenuOptionsCalculFeu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Btn_Save As System.Windows.Forms.ToolStripButton
    Friend WithEvents Btn_Open As System.Windows.Forms.ToolStripButton
    Friend WithEvents FirstSep As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Chk_DataBase As System.Windows.Forms.CheckBox
    Friend WithEvents MenuOptionsDataBases As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip_DecoupeLWO As System.Windows.Forms.ToolStripButton
    Friend WithEvents CtxMnu_DupliquerLWO As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuOptionsReductions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip_Config As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStrip_Options As System.Windows.Forms.ToolStripButton
    Friend WithEvents MenuOutilsNEW As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuSoftConfiguration As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuSoftOptions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip_RaidissageLWONEW As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStrip_Fleches As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Btn_ExportBIM As ToolStripButton
    Friend WithEvents ToolStrip_Hivoss As ToolStripButton

    Private xSouris As Integer
    Private ySouris As Integer
    Private iCompBeam As Short
    Private iIndComp As Integer
    Private MyParAff As strAffichage
    Private strSaveModif As String
    Private VarAff As strucAffichageGraphique
    Private strFermer As String
    Private strDupliquer As String
    Private strSauver As String
    Private strNoCutting As String
    Private strChangeParametres As String
    Private strDupliquerLWO As String
    Private strTitreFrm As String
    Private strChangeLanguage As String
End Class
