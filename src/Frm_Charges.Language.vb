Partial Public Class Frm_Charges
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Language texts, including the combo box items, are set before InitialisationFenetre runs.
    ''' </summary>
    Private Sub Frm_Charges_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Gestion de la langue
        Call GestionLangue()
        Call InitialisationFenetre()
    End Sub

    Public Sub GestionLangue()
        ' CreationBloc fills the empty dictionary passed to it with the key/text pairs of the
        ' "#FRMCHARGES" block. Every key read below must exist in that block.
        Dim lang As New cls_LinesOfFile(FileACB.Langue, "#FRMCHARGES")
        Dim msgsFormat As Dictionary(Of String, String)
        msgsFormat = New Dictionary(Of String, String)
        Call lang.CreationBloc(msgsFormat)
        ' A missing key makes the Dictionary indexer throw KeyNotFoundException, which stops at
        ' that line. Controls further down keep their previous text, and the error is reported by
        ' the Catch.
        Try
            Me.Text = msgsFormat("TITLE")
            cmd_Valider.Text = msgsFormat("OK")
            cmd_Annuler.Text = msgsFormat("CANCEL")
            ' The Previous caption gets a "< " prefix, matching the " >" suffix added to Next
            ' below.
            cmd_Precedent.Text = "< " & msgsFormat("PREVIOUS")
            grp_Dessin.Text = ""
            'charges
            grp_SelectionCharge.Text = msgsFormat("LOADCASES")
            'forces ponctuelles
            grp_FPonctuelles.Text = msgsFormat("CONCENTRATED")
            cmd_AjouterP.Text = msgsFormat("ADDP")
            cmd_SupprimerP.Text = msgsFormat("DELETEP")
            txt_Orientation.Text = msgsFormat("ORIENTATION")
            ' These texts go into fields rather than controls, so they are kept for later display.
            strNormal = msgsFormat("NORMAL")
            strVertical = msgsFormat("VERTICAL")
            'charges lineique
            grp_FLineique.Text = msgsFormat("DISTRIBUTED")
            txt_qOrientation.Text = msgsFormat("QORIENTATION")
            cmd_QAjouter.Text = msgsFormat("ADDQ")
            cmd_QSupprimer.Text = msgsFormat("DELETEQ")
            cmd_InfoPP.Text = msgsFormat("INFOQ") & "..."
            ' The strQOrient index order (0 vertical, 1 normal, 2 projected) matches the order of
            ' the cmb_OrientationFS items added below. A combo index can therefore select the
            ' matching array entry.
            strQOrient(0) = msgsFormat("QVERTICAL")
            strQOrient(1) = msgsFormat("QNORMAL")
            strQOrient(2) = msgsFormat("QPROJECTED")
            'charges réactions
            Select Case tabPoutres(iPoutreEnCours).Support
                Case Cls_Beam.Enu_Supports.BiAppuyee
                    grp_Reactions.Text = msgsFormat("REACTIONS")
                    etq_AppuiG.Text = msgsFormat("LEFTEND")
                    etq_AppuiD.Text = msgsFormat("RIGHTEND")
                    etq_Total.Text = msgsFormat("RSUM")
                Case Cls_Beam.Enu_Supports.Console
                    grp_Reactions.Text = msgsFormat("CANTREACTIONS")
                    etq_AppuiG.Text = msgsFormat("CANTVREAC")
                    etq_AppuiD.Text = msgsFormat("CANTMREAC")
            End Select
            'moments extrémités
            grp_MExtremites.Text = msgsFormat("ENDMOMENTS")
            etq_MaGauche.Text = msgsFormat("MLEFT")
            etq_MaDroite.Text = msgsFormat("MRIGHT")
            'efforts normaux extrémités
            Select Case tabPoutres(iPoutreEnCours).Type
                ' Curved beams get their own end-force title; every other type shares ENDFORCES.
                Case Cls_Beam.Enu_TypeBeam.PoutreCourbe
                    grp_NExtremites.Text = msgsFormat("ENDFCURVEDB")
                Case Else
                    grp_NExtremites.Text = msgsFormat("ENDFORCES")
            End Select
            etq_AppuiNGauche.Text = msgsFormat("NENDL")
            etq_PositionNGauche.Text = msgsFormat("NLOCATIONL")
            ' The items are cleared before they are added, so a second call does not duplicate
            ' them. The order gives the indexes: 0 upper fibre, 1 beam axis, 2 lower fibre.
            cmb_PositionNGauche.Items.Clear()
            cmb_PositionNGauche.Items.Add(msgsFormat("NUPPERF"))
            cmb_PositionNGauche.Items.Add(msgsFormat("NBEAMAXIS"))
            cmb_PositionNGauche.Items.Add(msgsFormat("NLOWERF"))
            'forces surfaciques
            grp_FSurfacique.Text = msgsFormat("SURFACICLOAD")
            etq_LargeurFS.Text = msgsFormat("SLWIDTH")
            etq_ChargeSurfacique.Text = msgsFormat("SLLOAD")
            etq_OrientationFS.Text = msgsFormat("SLORIENTATION")
            ' Cleared and refilled for the same reason as cmb_PositionNGauche, in the same order
            ' as strQOrient.
            cmb_OrientationFS.Items.Clear()
            cmb_OrientationFS.Items.Add(msgsFormat("QVERTICAL"))
            cmb_OrientationFS.Items.Add(msgsFormat("QNORMAL"))
            cmb_OrientationFS.Items.Add(msgsFormat("QPROJECTED"))
            etq_Resultante.Text = msgsFormat("SLTOTAL")
            'ToolTip des boutons des règles
            btn_ForcePonctuelle.ToolTipText = msgsFormat("HANDLINGP")
            btn_Linear.ToolTipText = msgsFormat("HANDLINGQ")
            btn_Attraction.ToolTipText = msgsFormat("ATTRACTION")
            btn_Moment.ToolTipText = msgsFormat("DIAGMOMENT")
            btn_EffortT.ToolTipText = msgsFormat("DIAGSHEAR")
            btn_EffortN.ToolTipText = msgsFormat("DIAGNORMAL")
            strOk = msgsFormat("OK")
            ' strOk and strNext are kept so that the block after the Try can pick the validate
            ' caption.
            strNext = msgsFormat("NEXT") & " >"
            strFalseSymbol = msgsFormat("FALSESYMBOL")
            strDefinirSymbol = msgsFormat("DEFINESYMBOL")
            strFalseTitre = msgsFormat("FALSETITRE")
            strDefinirTitre = msgsFormat("DEFINETITRE")
            strWarnPonctualF = msgsFormat("CONCFWARNING")
            strWarning = msgsFormat("WARNING")
            strWarnNormalF = msgsFormat("NORMALFWARNING")

            'Gestion des messages
            etq_Warning.Text = strWarning
        Catch ex As Exception
            ' The full exception text is appended to the message so the failing key appears in the
            ' report.
            Call GestionErreursACB(Me.Name, "GestionLangue", "Probleme dans la lecture des champs langue : " & ex.ToString)
        End Try

        'Gestion du Bonton Suivant ou de Validation
        If iComWnd = Enu_Fenetre.Nulle Then
            cmd_Valider.Text = strOk
        Else
            cmd_Valider.Text = strNext
        End If
        ' The dictionary and the block lines are built fresh on every call, so both are emptied
        ' once the texts have been copied out.
        msgsFormat.Clear()
        lang.Lines.Clear()
    End Sub

End Class
