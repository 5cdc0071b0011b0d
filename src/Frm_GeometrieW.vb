Partial Public Class Frm_GeometrieW

#Region "Mémoire des éléments graphiques"
  ''' <summary>
  ''' InitializeComponent must run first, because the Load handler sets the captions of the controls
  ''' it creates.
  ''' </summary>
  Public Sub New()
    ' Cet appel est requis par le Concepteur Windows Form.
    InitializeComponent()
    ' Ajoutez une initialisation quelconque après l'appel InitializeComponent().

  End Sub

  Private ColorError As Color = Color.Red
  Private ColorOK As Color = Color.Black

  ''' <summary>
  ''' GestionLangue fills these strings from the language file. cmd_Valider shows strOK or strNext
  ''' depending on the wizard mode.
  ''' </summary>
  Private strOK As String
  Private strNext As String
  Private strCancel As String
  Private strPrev As String

  ''' <summary>
  ''' Set once by InitialisationFenetre; it controls whether cmd_Precedent is visible.
  ''' </summary>
  Private lWizard As Boolean
#End Region

  '' Gestion des bacs et des goujons
  Private ListeBac As Dictionary(Of String, Cls_Bac) = New Dictionary(Of String, Cls_Bac)
  ''' <summary>
  ''' The initializers below read tabPoutres(iPoutreEnCours) when the form is built, so a current
  ''' beam must exist before New is called. BacEnCours receives half the slab thickness as its
  ''' fourth argument.
  ''' </summary>
  Private ListeGoujon As Dictionary(Of String, Cls_Connecteur) = New Dictionary(Of String, Cls_Connecteur)
  Private BacEnCours As Cls_Bac = New Cls_Bac("", 0.1, 0.08, tabPoutres(iPoutreEnCours).Dalle.Epaisseur / 2, 0.2)
  Private GoujonEnCours As Cls_Connecteur = New Cls_Connecteur
  Private EpDalle As Double = tabPoutres(iPoutreEnCours).Dalle.Epaisseur


  '' Variables de critère de saisie
  Private Const EPMIN As Double = 0.001 'm
  Private Const EPMAX As Double = 10 'm
  Private Const BACDIMMIN As Double = 0.001 'm
  Private Const DENSITEMAX As Double = 100000 'N/m
  Private Const DENSITEMIN As Double = 1 'N/m
  Private Const RETRAITMIN As Double = 0
  Private Const RETRAITMAX As Double = 10000 '%


  Private strErrValeur As String
  Private strErrValNum As String
  Private strErrValHLim As String
  Private strErreurSaisie As String
  ''' <summary>
  ''' Filled from the #FRMDALLEERREURS block of the language file.
  ''' </summary>
  Private BlocErreur As Dictionary(Of String, String) = New Dictionary(Of String, String)

  Private VariableBac As Cls_Bac.Enu_VariablesBac = Cls_Bac.Enu_VariablesBac.Aucune
  Private ColorTxtBacBase As Color
  Private ColorTxtBacDim As Color
  Private IndiceBac As Integer = 0

#Region "Gestion langue pour l'affichage"
  ''' <summary>
  ''' The order matters. GestionLangue reads iComWnd before InitialisationFenetre overwrites it.
  ''' </summary>
  Private Sub Frm_Dalle_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    GestionLangue()
    InitialisationFenetre()
  End Sub

  Public Sub GestionLangue()
    Dim BlocDalle As cls_LinesOfFile
    Dim DicBloc As Dictionary(Of String, String)
    BlocDalle = New cls_LinesOfFile(FileACB.Langue, "#FRMGEOMETRIEW")
    DicBloc = New Dictionary(Of String, String)
    BlocDalle.CreationBloc(DicBloc)

    ' récupération des erreurs
    RecupereBlocFile(FileACB.Langue, "#FRMDALLEERREURS", BlocDalle.Lines)
    BlocDalle.CreationBloc(BlocErreur)

    ' A missing key throws and jumps straight to the message box. Every assignment after it is
    ' skipped, and those strings stay Nothing.
    Try
      Me.Text = DicBloc("TITLE")
      cmd_Valider.Text = DicBloc("OK")
      cmd_Annuler.Text = DicBloc("CANCEL")
      cmd_Precedent.Text = "< " & DicBloc("PREVIOUS")
      strOK = DicBloc("OK")
      strNext = DicBloc("NEXT") & " >"
      strPrev = "< " & DicBloc("PREVIOUS")
      strCancel = DicBloc("CANCEL")

      strErrValeur = BlocErreur.Item("ERRVALEUR")
      strErrValNum = BlocErreur.Item("ERRVALNUM")
      strErrValHLim = BlocErreur.Item("ERRVALHLIM")
      strErreurSaisie = BlocErreur.Item("ERREURSAISIE")

    Catch ex As Exception
      MessageBox.Show("Probleme dans la lecture des champs langue")
    End Try

    If iComWnd = Enu_Fenetre.Nulle Then
      cmd_Valider.Text = strOK
    Else
      cmd_Valider.Text = strNext
    End If
  End Sub

  Public Sub InitialisationFenetre()
    Me.Icon = Frm_LorlaZo.Icon
    lWizard = (iComWnd <> Enu_Fenetre.Nulle)
    ' iComWnd is overwritten only after lWizard has captured the mode, so lWizard is the form's
    ' only record of it.
    iComWnd = Enu_Fenetre.Annuler
    cmd_Precedent.Visible = lWizard
  End Sub

  Public Sub PreparationErrorProviders()
  End Sub

#End Region

End Class
