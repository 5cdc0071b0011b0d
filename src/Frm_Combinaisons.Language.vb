Imports LorlaZo.Mod_Declarations
Imports LorlaZo.Mod_Outils


Partial Public Class Frm_Combinaisons
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Language texts are applied before InitialisationFenetre runs, so every caption is
    ''' already set by the time the window's initialisation begins.
    ''' </summary>
    Private Sub Frm_Combinaisons_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        GestionLangue()
        InitialisationFenetre()
    End Sub
    Private Sub GestionLangue()
        Const cst_Fct_Name As String = "GestionLangue"
        ' The language file is read only for the #FRMCOMBINAISONS block, and CreationBloc
        ' fills DicoTexts with that block's key-to-text pairs, which every caption below looks
        ' up.
        Dim GestionLang As New cls_LinesOfFile(FileACB.Langue, "#FRMCOMBINAISONS")
        Dim DicoTexts As New System.Collections.Generic.Dictionary(Of String, String)
        ' CreationBloc is called before the Try, so a failure while reading the language file
        ' is not handled by the Catch below.
        GestionLang.CreationBloc(DicoTexts)
        ' The Dictionary indexer throws on a key that is absent from the block; control then
        ' jumps to the Catch, so captions before the missing key keep their new text and all
        ' later ones keep their designer text.
        Try
            Me.Text = DicoTexts("TITLE")
            Me.cmd_Valider.Text = DicoTexts("OK")
            Me.cmd_Annuler.Text = DicoTexts("CANCEL")
            Me.cmd_Precedent.Text = "< " + DicoTexts("PREVIOUS")

            Me.Tab_ELU.Text = DicoTexts("TABELU")
            Me.Tab_ELS.Text = DicoTexts("TABELS")
            Me.Tab_ELC.Text = DicoTexts("TABELC")
            Me.Tab_Feu.Text = DicoTexts("TABFIRE")

            Me.grp_ELUCustom.Text = DicoTexts("COMBCUSTOM")
            Me.grp_ELUReglementaires.Text = DicoTexts("COMBRULE")
            ' Each combination check box gets the shared COMB text plus its number; if COMB
            ' were "Combination", this box would read "Combination 1".
            Me.chk_ELUCombinaison01.Text = DicoTexts("COMB") + " 1"
            Me.chk_ELUCombinaison02.Text = DicoTexts("COMB") + " 2"
            Me.chk_ELUCombinaison03.Text = DicoTexts("COMB") + " 3"
            Me.chk_ELUCombinaison04.Text = DicoTexts("COMB") + " 4"
            Me.chk_ELUCombinaison05.Text = DicoTexts("COMB") + " 5"
            Me.chk_ELUCombinaison06.Text = DicoTexts("COMB") + " 6"

            Me.grp_ELSCustom.Text = DicoTexts("COMBCUSTOM")
            Me.grp_ELSReglementaires.Text = DicoTexts("COMBRULE")
            Me.chk_ELSCombinaison01.Text = DicoTexts("COMB") + " 1"
            Me.chk_ELSCombinaison02.Text = DicoTexts("COMB") + " 2"
            Me.chk_ELSCombinaison03.Text = DicoTexts("COMB") + " 3"
            Me.chk_ELSCombinaison04.Text = DicoTexts("COMB") + " 4"
            Me.chk_ELSCombinaison05.Text = DicoTexts("COMB") + " 5"
            Me.chk_ELSCombinaison06.Text = DicoTexts("COMB") + " 6"

            ' The fire tab has five numbered combinations, one fewer than the ultimate and
            ' service tabs.
            Me.Grp_FeuReglementaires.Text = DicoTexts("COMBRULE")
            Me.grp_FeuCustom.Text = DicoTexts("COMBCUSTOM")
            Me.chk_FeuCombinaison01.Text = DicoTexts("COMB") + " 1"
            Me.chk_FeuCombinaison02.Text = DicoTexts("COMB") + " 2"
            Me.chk_FeuCombinaison03.Text = DicoTexts("COMB") + " 3"
            Me.chk_FeuCombinaison04.Text = DicoTexts("COMB") + " 4"
            Me.chk_FeuCombinaison05.Text = DicoTexts("COMB") + " 5"

            Me.Grp_ConstructionELU.Text = DicoTexts("CONSTRUCTIONELU")
            Me.chk_CombiELUConstruction01.Text = DicoTexts("COMB") + " 1"
            Me.chk_CombiELUConstruction02.Text = DicoTexts("COMB") + " 2"

            Me.Grp_ConstructionELS.Text = DicoTexts("CONSTRUCTIONELS")
            Me.chk_CombiELSConstruction01.Text = DicoTexts("COMB") + " 1"
            Me.chk_CombiELSConstruction02.Text = DicoTexts("COMB") + " 2"

            ' The group box title is left empty because the label inside it carries the whole
            ' notice.
            grp_AnnonceNonMixte.Text = ""

            ' Type 5 selects the FULLYPROPPED text and every other value selects NONCOMPOSITE;
            ' an iPoutreEnCours outside tabPoutres throws and lands in the Catch.
            If tabPoutres(iPoutreEnCours).Type = 5 Then
                etq_AnnonceNonMixte.Text = DicoTexts("FULLYPROPPED")
            Else
                etq_AnnonceNonMixte.Text = DicoTexts("NONCOMPOSITE")
            End If

            ' These four button captions are stored in variables declared outside this class,
            ' so other code can relabel the navigation buttons in the current language, for
            ' example switching between OK and Next.
            strOK = DicoTexts("OK")
            strNext = DicoTexts("NEXT") + " >"
            strPrev = "< " + DicoTexts("PREVIOUS")
            strCancel = DicoTexts("CANCEL")
        Catch ex As Exception
            ' The form and method names are passed so the report shows where the language read
            ' failed; the exception itself is not passed on.
            GestionErreursACB(Me.Name, cst_Fct_Name, "Probleme dans la lecture des champs langue")
        End Try
        ' This line runs whether or not the Try succeeded; if it failed before strOK was
        ' assigned, the button takes whatever strOK held beforehand.
        cmd_Valider.Text = strOK
    End Sub

End Class
