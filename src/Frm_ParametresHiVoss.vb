Option Explicit On
Option Infer Off

''' <summary>
''' Edits the vibration settings of the beam at tabPoutres(iPoutreEnCours) through the working copy
''' LocalHivoss. Control handlers write into LocalHivoss as the user works, and nothing reaches the
''' beam until Valider or Precedent calls TransfertSaisie. Closing any other way leaves the beam as
''' it was, and iComWnd stays Annuler.
''' </summary>
Public Class Frm_ParametresHiVoss
    ''' <summary>
    ''' Button captions read from the language file in GestionLangue. InitialisationFenetre uses
    ''' them to set the Valider text to OK or Next.
    ''' </summary>
    Private strOK As String
    Private strNext As String
    Private strCancel As String
    Private strPrev As String
    Private strSteel As String
    Private strComposite As String

    ''' <summary>
    ''' True when the form was opened as a step of the wizard, i.e. iComWnd was not Nulle on entry.
    ''' It decides whether the Precedent button shows and which caption Valider gets.
    ''' </summary>
    Private lWizard As Boolean

    ''' <summary>
    ''' Key-to-text table for the "#FRMHIVOSS" section of the language file, filled by CreationBloc.
    ''' The indexer throws on a missing key, which the Try in GestionLangue catches.
    ''' </summary>
    Private Bloc As New Generic.Dictionary(Of String, String)
    Private lBuild As Boolean

    ''' <summary>
    ''' Furniture labels in the order they were added. A furniture type's position in this list is
    ''' the number stored in FurnitureType, so the order must not change.
    ''' </summary>
    Private TypeFurniture As New Generic.List(Of String)
    ''' <summary>
    ''' Format string that rounds a damping value to no decimals before " %" is appended. For
    ''' example, 2.6 is shown as 3.
    ''' </summary>
    Private Const DFormat As String = "0."
    ''' <summary>
    ''' Position of the FCUSTOM entry, the eighth label added to TypeFurniture. Only this furniture
    ''' type lets the user pick D2 in cmb_CustomD2.
    ''' </summary>
    Private Const INDEXCUSTOM As Integer = 7

    ''' <summary>
    ''' Working copy of the beam's parameters, edited by the event handlers and written back only by
    ''' TransfertSaisie.
    ''' </summary>
    Private LocalHivoss As struc_HivossParam

    ''' <summary>
    ''' Usage labels whose positions match the IndUsage index stored on the beam.
    ''' </summary>
    Private LabelsUsage As New Generic.List(Of String)

    ''' <summary>
    ''' GestionLangue must run first: it reads iComWnd before InitialisationFenetre overwrites it,
    ''' and it fills TypeFurniture and LabelsUsage, which the combo-fill routines copy.
    ''' </summary>
    Private Sub Frm_ParametresHiVoss_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        GestionLangue()
        InitialisationFenetre()
    End Sub

    '........................................................................ 
    ' Sub : GestionLangue
    ' Gestion des langues pour la fenetre
    '........................................................................ 

    Private Sub GestionLangue()
        ' Loads the language section for this form into Bloc.
        Dim clsLang As New cls_LinesOfFile(FileACB.Langue, "#FRMHIVOSS")
        clsLang.CreationBloc(Bloc)
        ' If a key is missing, the exception stops the block at that point. Every later caption
        ' and list entry is then left unset, so TypeFurniture or LabelsUsage can end up shorter
        ' than the indexes stored on the beam expect.
        Try

            'Titre
            Me.Text = Bloc("TITLE")
            cmd_Valider.Text = Bloc("OK")
            cmd_Annuler.Text = Bloc("CANCEL")
            ' Prev and Next get arrow marks on the side they point to.
            cmd_Precedent.Text = "< " & Bloc("PREVIOUS")
            strOK = Bloc("OK")
            strNext = Bloc("NEXT") & " >"
            strPrev = "< " & Bloc("PREVIOUS")
            strCancel = Bloc("CANCEL")

            grp_Amortissement.Text = Bloc("GRPDAMP")
            grp_Main.Text = Bloc("GRPMAIN")
            chk_ApplyHivossMethod.Text = Bloc("OPTAPPLY")
            etq_Structural.Text = Bloc("DSTRUCTURAL")
            etq_Furniture.Text = Bloc("DFURNITURE")
            etq_Finishing.Text = Bloc("DFINISH")
            etq_Total.Text = Bloc("DTOTAL")
            etq_With.Text = Bloc("WHERE")

            etq_Combi.Text = Bloc("MASSCOMBI") & " :"
            etq_Usage.Text = Bloc("USAGE")
            strSteel = Bloc("TYPESTEEL")
            strComposite = Bloc("TYPECOMPOSITE")

            TypeFurniture.Add(Bloc("FTRADITIONAL"))
            TypeFurniture.Add(Bloc("FPAPERLESS"))
            TypeFurniture.Add(Bloc("FOPENPLAN"))
            TypeFurniture.Add(Bloc("FLIBRARY"))
            TypeFurniture.Add(Bloc("FHOUSES"))
            TypeFurniture.Add(Bloc("FSCHOOLS"))
            TypeFurniture.Add(Bloc("FGYMANSIUM"))
            TypeFurniture.Add(Bloc("FCUSTOM"))

            chk_Ceiling.Text = Bloc("FINCEILING")
            chk_Chappe.Text = Bloc("FINSWIMSCREED")

            chk_FreqDalle.Text = Bloc("FREQDALLE")

            ' Cleared before refilling, so the usage list always holds exactly these ten entries
            ' in this order.
            LabelsUsage.Clear()
            LabelsUsage.Add(Bloc("UCRITICAL"))
            LabelsUsage.Add(Bloc("UHOSPITAL"))
            LabelsUsage.Add(Bloc("USCHOOL"))
            LabelsUsage.Add(Bloc("URESIDENTIAL"))
            LabelsUsage.Add(Bloc("UOFFICE"))
            LabelsUsage.Add(Bloc("UMEETING"))
            LabelsUsage.Add(Bloc("USENIOR"))
            LabelsUsage.Add(Bloc("UHOTEL"))
            LabelsUsage.Add(Bloc("UINDUSTRIAL"))
            LabelsUsage.Add(Bloc("USPORTS"))


        Catch ex As Exception
            GestionErreursACB(Me.Name, "GestionLangue", "Probleme dans la lecture des champs langue")
        End Try

        ' Runs even after a caught exception, so Valider still gets a caption. Nulle means the
        ' form was opened on its own, giving OK; any other value means a wizard step, giving Next.
        If iComWnd = Enu_Fenetre.Nulle Then
            cmd_Valider.Text = strOK
        Else
            cmd_Valider.Text = strNext
        End If
    End Sub

    '........................................................................ 
    ' Sub : InitialisationFenetre
    ' Affichage des infos sur la fenetre
    '........................................................................ 

    Private Sub InitialisationFenetre()
        ' lBuild marks the span during which AffichageParametres sets control values. Setting
        ' those values raises the same change events the user would.
        lBuild = True

        Me.Icon = My.Forms.Frm_LorlaZo.Icon
        ' The wizard flag must be captured before iComWnd is reset below. Annuler is then the
        ' default result, so closing by Cancel or the title bar reports Annuler; only Valider and
        ' Precedent replace it.
        lWizard = Not (iComWnd = Enu_Fenetre.Nulle)
        iComWnd = Enu_Fenetre.Annuler

        ' The slab-frequency option is shown only for composite beams in expert mode.
        ' TransfertSaisie likewise saves it only for composite beams.
        chk_FreqDalle.Visible = tabPoutres(iPoutreEnCours).EstPoutreMixte And InfoACB.lExpert
        cmd_Precedent.Visible = lWizard
        If lWizard Then
            cmd_Valider.Text = strNext
        Else
            cmd_Valider.Text = strOK
        End If


        ' Only PoutreMixte and LWOMixte are labelled composite; every other beam type gets the
        ' steel label.
        Select Case tabPoutres(iPoutreEnCours).Type
            Case Cls_Beam.Enu_TypeBeam.HauteurConstante, Cls_Beam.Enu_TypeBeam.HauteurVariableMonoPente, Cls_Beam.Enu_TypeBeam.HauteurVariableBiPente, Cls_Beam.Enu_TypeBeam.PoutreCourbe, Cls_Beam.Enu_TypeBeam.SmartBeam
                etq_TypeOfBeam.Text = strSteel
            Case Cls_Beam.Enu_TypeBeam.LWOAcier  'Rapport 1593
                etq_TypeOfBeam.Text = strSteel
            Case Cls_Beam.Enu_TypeBeam.PoutreMixte, Cls_Beam.Enu_TypeBeam.LWOMixte
                etq_TypeOfBeam.Text = strComposite
            Case Else
                etq_TypeOfBeam.Text = strSteel
        End Select

        ' Order matters here. The working copy must exist before AffichageParametres reads it. All
        ' combos must be filled before their SelectedIndex is set, because setting an index
        ' outside the item list throws.
        InitialiseLocalHivoss()

        RemplirComboCombiMass()
        RemplirComboQ()
        RemplirComboFurniture()
        RemplirComboCustomD2()
        RemplirCombiUsage()

        'Affichage du cadre de saisie
        AffichageParametres()

        'Calcul des classes d'amortissements
        MAJ_ValeursAmortissement()
        ' Recomputes and shows the damping values once after loading, since setting controls to
        ' the values they already hold raises no change event.
        AffichageAmortissement()


        lBuild = False
    End Sub

    '........................................................................ 
    ' Sub :  MAJ_ValeursAmortissement
    ' MAJ des valeurs d' amortissement
    '........................................................................ 
    Private Sub MAJ_ValeursAmortissement()
        ' Passes the working copy and its damping array to InitialiseAmortissement.
        ' AffichageAmortissement reads that array afterwards, so every caller runs this first.
        InitialiseAmortissement(LocalHivoss, LocalHivoss.Amortissement)
    End Sub

    '........................................................................ 
    ' Sub : AffichageAmortissement
    ' Affichage des classes d'amortissements
    '........................................................................ 
    Private Sub AffichageAmortissement()
        ' Index 0 of Amortissement holds the total D shown at the bottom; indexes 1 to 3 hold D1,
        ' D2 and D3.
        etq_D1Val.Text = Format(LocalHivoss.Amortissement(1), DFormat) & " %"
        etq_D2Val.Text = Format(LocalHivoss.Amortissement(2), DFormat) & " %"
        etq_D3Val.Text = Format(LocalHivoss.Amortissement(3), DFormat) & " %"
        Etq_DVal.Text = Format(LocalHivoss.Amortissement(0), DFormat) & " %"
    End Sub

    '........................................................................ 
    ' Sub : RemplirComboQ
    '........................................................................ 
    Private Sub RemplirComboQ()
        ' Index 0 selects Q1 and index 1 selects Q2; the index is what is stored in IndChargeQ.
        cmb_Q.Items.Clear()

        cmb_Q.Items.Add("Q = Q1")
        cmb_Q.Items.Add("Q = Q2")
    End Sub


    '........................................................................ 
    ' Sub : RemplirComboCombiMass
    '........................................................................ 
    Private Sub RemplirComboCombiMass()
        ' The index is the tenth of Q in the mass combination: item i reads "G + 0.i Q". For
        ' example, IndCombiQ = 3 shows "G + 0.3 Q". Valid indexes run from 0 to 5.
        cmb_Combi.Items.Clear()
        For i As Integer = 0 To 5
            cmb_Combi.Items.Add("G + 0." & i & " Q")
        Next
    End Sub

    '........................................................................ 
    ' Sub : RemplirCombiUsage
    ' Remplir combo des Usages
    '........................................................................ 
    Private Sub RemplirCombiUsage()
        cmb_Usage.Items.Clear()

        For i As Integer = 0 To LabelsUsage.Count - 1
            cmb_Usage.Items.Add(LabelsUsage(i))
        Next
    End Sub

    '........................................................................ 
    ' Sub : RemplirComboCustomD2
    ' Remplir la combo de saisie de l'amortissement custom
    '........................................................................ 
    Private Sub RemplirComboCustomD2()
        ' Item i reads "i %", so the selected index equals the custom D2 percentage. This is how
        ' Amortissement(2) and the combo index convert into each other without a lookup.
        cmb_CustomD2.Items.Clear()
        For i As Integer = 0 To 5
            cmb_CustomD2.Items.Add(Format(i, DFormat) & " %")
        Next
    End Sub

    '........................................................................ 
    ' Sub : RemplirComboFurniture
    ' Remplir la combo SaisieFurniture
    '........................................................................ 
    Private Sub RemplirComboFurniture()
        cmb_Furniture.Items.Clear()
        For i As Integer = 0 To TypeFurniture.Count - 1
            cmb_Furniture.Items.Add(TypeFurniture(i))
        Next
    End Sub

    '........................................................................ 
    ' Sub : InitialiseLocalHivoss
    ' Init de la structure du calcul HIVOSS
    '........................................................................ 
    Private Sub InitialiseLocalHivoss()
        ' ReDim gives the working copy a new four-element array (indexes 0 to 3). Edits made in
        ' this form therefore stay off the beam's own array until TransfertSaisie copies the
        ' values across.
        ReDim LocalHivoss.Amortissement(3)
        LocalHivoss.lApplyMethod = tabPoutres(iPoutreEnCours).HivossParam.lApplyMethod
        LocalHivoss.lCeiling = tabPoutres(iPoutreEnCours).HivossParam.lCeiling
        LocalHivoss.lSwimScreed = tabPoutres(iPoutreEnCours).HivossParam.lSwimScreed
        LocalHivoss.FurnitureType = tabPoutres(iPoutreEnCours).HivossParam.FurnitureType
        LocalHivoss.lApplyMethod = tabPoutres(iPoutreEnCours).HivossParam.lApplyMethod
        ' Copies the damping values element by element into the new array instead of taking the
        ' beam's array itself.
        For i As Integer = 0 To 3
            LocalHivoss.Amortissement(i) = tabPoutres(iPoutreEnCours).HivossParam.Amortissement(i)
        Next

        LocalHivoss.IndCombiQ = tabPoutres(iPoutreEnCours).HivossParam.IndCombiQ
        LocalHivoss.IndChargeQ = tabPoutres(iPoutreEnCours).HivossParam.IndChargeQ
        LocalHivoss.IndUsage = tabPoutres(iPoutreEnCours).HivossParam.IndUsage

        LocalHivoss.lFreqDalle = tabPoutres(iPoutreEnCours).HivossParam.lFreqDalle

    End Sub

    '........................................................................ 
    ' Sub : AffichageParametres
    ' Affichage des param ds la fenetre
    '........................................................................ 
    Private Sub AffichageParametres()
        ' Each assignment that changes a control's value raises that control's handler. The
        ' handler writes the same value back into LocalHivoss, and the furniture, ceiling and
        ' screed handlers also recompute the damping.
        chk_ApplyHivossMethod.Checked = LocalHivoss.lApplyMethod
        chk_Ceiling.Checked = LocalHivoss.lCeiling
        chk_Chappe.Checked = LocalHivoss.lSwimScreed
        cmb_Furniture.SelectedIndex = LocalHivoss.FurnitureType

        ' For the custom furniture type, the stored D2 percentage becomes the combo index. For
        ' example, Amortissement(2) = 3 selects "3 %". A stored value outside 0 to 5 would throw
        ' here.
        GestionAmortissementCustomD2(LocalHivoss.FurnitureType = INDEXCUSTOM)
        If LocalHivoss.FurnitureType = INDEXCUSTOM Then
            cmb_CustomD2.SelectedIndex = CInt(LocalHivoss.Amortissement(2))
        End If

        cmb_Combi.SelectedIndex = LocalHivoss.IndCombiQ
        cmb_Q.SelectedIndex = LocalHivoss.IndChargeQ
        cmb_Usage.SelectedIndex = LocalHivoss.IndUsage

        chk_FreqDalle.Checked = LocalHivoss.lFreqDalle
    End Sub

    '........................................................................ 
    ' Sub :  GestionAmortissementCustomD2
    ' Affichage et contours enabled de la saisie d'amrtissement custom pour D2
    '........................................................................ 
    Private Sub GestionAmortissementCustomD2(ByVal lCustom As Boolean)
        ' In custom mode the combo takes the place of the read-only D2 label. It is moved to the
        ' label's top so the two line up.
        If lCustom Then
            cmb_CustomD2.Visible = True
            cmb_CustomD2.Top = etq_D2Val.Top
            etq_D2Val.Visible = False
        Else
            cmb_CustomD2.Visible = False
            etq_D2Val.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' ValideSaisie returns True unconditionally, so the entries are always saved. Nulle then tells
    ''' the caller that the step finished normally.
    ''' </summary>
    Private Sub cmd_Valider_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmd_Valider.Click
        If ValideSaisie() Then
            TransfertSaisie()
            iComWnd = Enu_Fenetre.Nulle
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' cmd_Annuler has DialogResult set to Cancel in the designer, which closes the form when it is
    ''' shown modally. iComWnd keeps the Annuler value set at initialisation, and the beam is not
    ''' touched.
    ''' </summary>
    Private Sub cmd_Annuler_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmd_Annuler.Click
    End Sub

    ''' <summary>
    ''' Saves the entries just as Valider does, so stepping back keeps them; only the iComWnd value
    ''' left for the caller differs.
    ''' </summary>
    Private Sub cmd_Precedent_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmd_Precedent.Click
        If ValideSaisie() Then
            TransfertSaisie()
            iComWnd = Enu_Fenetre.Combinaisons
            Me.Close()

        End If
    End Sub


    '........................................................................ 
    ' Function : ValideSaisie()
    ' Validation de la saisie
    ' Retourne True si OK
    '........................................................................ 
    Private Function ValideSaisie() As Boolean
        Return True
    End Function


    '........................................................................ 
    ' Sub : TransfertSaisie
    ' Transfert des donnees de saisie
    '........................................................................ 
    Private Sub TransfertSaisie()
        ' Copies the working copy into the beam field by field. The four damping values are always
        ' copied whatever the furniture type, so calculated D values are saved as well as a custom
        ' D2.
        Dim lChange As Boolean = False
        If tabPoutres(iPoutreEnCours).HivossParam.lApplyMethod <> LocalHivoss.lApplyMethod Then lChange = True
        tabPoutres(iPoutreEnCours).HivossParam.lApplyMethod = LocalHivoss.lApplyMethod
        If tabPoutres(iPoutreEnCours).HivossParam.lCeiling <> LocalHivoss.lCeiling Then lChange = True
        tabPoutres(iPoutreEnCours).HivossParam.lCeiling = LocalHivoss.lCeiling
        If tabPoutres(iPoutreEnCours).HivossParam.lSwimScreed <> LocalHivoss.lSwimScreed Then lChange = True
        tabPoutres(iPoutreEnCours).HivossParam.lSwimScreed = LocalHivoss.lSwimScreed
        If tabPoutres(iPoutreEnCours).HivossParam.FurnitureType <> LocalHivoss.FurnitureType Then lChange = True
        tabPoutres(iPoutreEnCours).HivossParam.FurnitureType = LocalHivoss.FurnitureType
        If LocalHivoss.FurnitureType = INDEXCUSTOM Then
            If tabPoutres(iPoutreEnCours).HivossParam.Amortissement(2) <> LocalHivoss.Amortissement(2) Then
                lChange = True
            End If
        End If
        For i As Integer = 0 To 3
            tabPoutres(iPoutreEnCours).HivossParam.Amortissement(i) = LocalHivoss.Amortissement(i)
        Next
        If tabPoutres(iPoutreEnCours).HivossParam.IndCombiQ <> LocalHivoss.IndCombiQ Then lChange = True
        tabPoutres(iPoutreEnCours).HivossParam.IndCombiQ = LocalHivoss.IndCombiQ
        If tabPoutres(iPoutreEnCours).HivossParam.IndChargeQ <> LocalHivoss.IndChargeQ Then lChange = True
        tabPoutres(iPoutreEnCours).HivossParam.IndChargeQ = LocalHivoss.IndChargeQ
        If tabPoutres(iPoutreEnCours).HivossParam.IndUsage <> LocalHivoss.IndUsage Then lChange = True
        tabPoutres(iPoutreEnCours).HivossParam.IndUsage = LocalHivoss.IndUsage

        ' lFreqDalle is written only for composite beams, whose checkbox can be visible; other
        ' beams keep their stored value.
        If tabPoutres(iPoutreEnCours).EstPoutreMixte Then
            If tabPoutres(iPoutreEnCours).HivossParam.lFreqDalle <> LocalHivoss.lFreqDalle Then lChange = True
            tabPoutres(iPoutreEnCours).HivossParam.lFreqDalle = LocalHivoss.lFreqDalle
        End If
    End Sub

    ''' <summary>
    ''' Applying the method or not does not change the damping values, so nothing is recomputed
    ''' here.
    ''' </summary>
    Private Sub chk_ApplyHivossMethod_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chk_ApplyHivossMethod.CheckedChanged
        LocalHivoss.lApplyMethod = chk_ApplyHivossMethod.Checked
    End Sub

    ''' <summary>
    ''' A ceiling finish feeds into the damping calculation, so the values are recomputed and
    ''' redisplayed immediately.
    ''' </summary>
    Private Sub chk_Ceiling_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chk_Ceiling.CheckedChanged
        LocalHivoss.lCeiling = chk_Ceiling.Checked
        MAJ_ValeursAmortissement()
        AffichageAmortissement()
    End Sub

    Private Sub chk_Chappe_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chk_Chappe.CheckedChanged
        LocalHivoss.lSwimScreed = chk_Chappe.Checked
        MAJ_ValeursAmortissement()
        AffichageAmortissement()
    End Sub

    ''' <summary>
    ''' Switching to the custom type shows the D2 combo and selects the stored D2 percentage. That
    ''' selection can itself raise cmb_CustomD2's handler before the recompute below runs.
    ''' </summary>
    Private Sub cmb_Furniture_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmb_Furniture.SelectedIndexChanged
        LocalHivoss.FurnitureType = cmb_Furniture.SelectedIndex
        GestionAmortissementCustomD2(LocalHivoss.FurnitureType = INDEXCUSTOM)
        If LocalHivoss.FurnitureType = INDEXCUSTOM Then
            cmb_CustomD2.SelectedIndex = CInt(LocalHivoss.Amortissement(2))
        End If

        MAJ_ValeursAmortissement()
        AffichageAmortissement()
    End Sub

    Private Sub cmb_CustomD2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmb_CustomD2.SelectedIndexChanged
        ' Stores the index as the D2 percentage, since item i reads "i %". For example, choosing
        ' "4 %" stores 4.
        LocalHivoss.Amortissement(2) = cmb_CustomD2.SelectedIndex
        MAJ_ValeursAmortissement()
        AffichageAmortissement()
    End Sub

    ''' <summary>
    ''' The load-selection handlers only record indexes; the damping values do not depend on them.
    ''' </summary>
    Private Sub cmb_Combi_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmb_Combi.SelectedIndexChanged
        LocalHivoss.IndCombiQ = cmb_Combi.SelectedIndex
    End Sub

    Private Sub cmb_Q_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmb_Q.SelectedIndexChanged
        LocalHivoss.IndChargeQ = cmb_Q.SelectedIndex
    End Sub

    Private Sub cmb_Usage_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmb_Usage.SelectedIndexChanged
        LocalHivoss.IndUsage = cmb_Usage.SelectedIndex
    End Sub

    Private Sub chk_FreqDalle_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chk_FreqDalle.CheckedChanged
        LocalHivoss.lFreqDalle = chk_FreqDalle.Checked
    End Sub

End Class
