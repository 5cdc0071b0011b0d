''' <summary>
''' Edits a working copy of the current beam. InitialisationFenetre loads the copy and works out the
''' limits. The TextChanged and option handlers check the input and call MAJ_Donnees to rebuild the
''' openings. The buttons call TransfertSaisie to write back to tabPoutres(iPoutreEnCours), then set
''' iComWnd to pick the next window. Every handler reads and writes the same shared fields:
''' Diametre, Espacement, Alpha, iAjust, TypeEndPost, wPGauche and wPDroite.
''' </summary>
Public Class Frm_DecoupeSmartBeam
    ''' <summary>
    ''' Span bounds for txt_Longueur, in internal length units. The handler divides them by
    ''' kUnitLongueur to compare them with the displayed value.
    ''' </summary>
    Const PORTEEMIN As Single = 1
    Const PORTEEMAX As Single = 50
    Dim strOk As String
    Dim strNext As String
    Dim ColorFixe As Color = Color.LightGray
    Dim ColorSelect As New Cls_Couleurs(Color.Orange)
    Dim ColorPP As Color = Color.LemonChiffon
    Dim lWizard As Boolean      'True si mode Wizard de saisie
    ''' <summary>
    ''' Only the TextChanged handlers test this flag. The option buttons and nup_AdjustNumber still
    ''' react while the window is being built.
    ''' </summary>
    Dim lBuild As Boolean      ' true pendant le build de la fenêtre pour empécher des validations sur changement de textbox

    ''' <summary>
    ''' All edits go to this beam. Only TransfertSaisie writes them to tabPoutres, so closing any
    ''' other way leaves the stored beam unchanged.
    ''' </summary>
    Dim MyBeam As New Cls_Beam("Local")

    ''' <summary>
    ''' Index order is set in InitialisationFenetre: 0 length, 1 diameter, 2 spacing, 3 left post, 4
    ''' right post. nErrorPro must match that count.
    ''' </summary>
    Dim tabErrorPro As New List(Of ErrorProvider)  'Tableau des fenêtres d'erreurs
    Dim nErrorPro As Integer = 5
    '-------------------------------------------------------
    Dim Diametre As Single, Espacement As Single, Alpha As Single
    ''' <summary>
    ''' MAJ_Donnees subtracts this value from Floor(PorteeC / Espacement). nup_AdjustNumber shows 1
    ''' - iAjust.
    ''' </summary>
    Dim iAjust As Integer = 0          'Ajustement de +1 ou 0 sur le nombre d'ouvertures
    Dim NombreO As Integer
    ''' <summary>
    ''' Absolute limits, set once in InitialisationFenetre. The contextual limits shown in the
    ''' second labels are derived from them each time they are displayed.
    ''' </summary>
    Dim DiaMaxi As Single
    Dim DiaMini As Single
    Dim EspMaxi As Single
    Dim EspMini As Single
    ''' <summary>
    ''' Bounds for an end post width typed into txt_MontantOri or txt_MontantFin, in internal units.
    ''' </summary>
    Dim WPostMin As Single
    Dim WPostMax As Single
    '-------------------------------------------------------
    Const EPSILON As Double = 0.00001
    ''' <summary>
    ''' Centre spreads the openings so both end posts are equal. Gauche keeps wPGauche fixed and
    ''' derives the right post. Droite keeps wPDroite fixed and derives the left post.
    ''' </summary>
    Enum Enu_EndPost
        Gauche = 0
        Centre = 1
        Droite = 2
    End Enum
    Dim TypeEndPost As Enu_EndPost = Enu_EndPost.Centre
    ''' <summary>
    ''' Widths of solid web from each end of the span to the edge of the nearest opening.
    ''' </summary>
    Dim wPGauche As Single
    Dim wPDroite As Single
    ''' <summary>
    ''' When True, the second limit labels narrow the diameter range using the current spacing, and
    ''' the spacing range using the current diameter.
    ''' </summary>
    Dim lLimitesContextuelles As Boolean = True
    Dim MyParAff As strAffichage
    '-------------------------------------------------------
    Dim sWI As Single
    Dim sHI As Single                           'Largeur et hauteur de dessin
    '-------------------------------------------------------
    Private Sub Frm_DecoupeSmartBeam_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        GestionLangue()
        InitialisationFenetre()
    End Sub

#Region "Affichage et échanges de données -----------------------------------------------------------------------"
    Public Sub GestionLangue()
        ' Reads the "#FRMDECOUPESMART" block of the language file into key/caption pairs.
        Dim MyLines As New cls_LinesOfFile(FileACB.Langue, "#FRMDECOUPESMART")
        Dim dicBloc As New Dictionary(Of String, String)
        Dim strErrorLecture As String
        MyLines.CreationBloc(dicBloc)

        ' Dictionary.Item throws KeyNotFoundException for a missing key. The first missing key
        ' skips all captions after it and is reported through GestionErreursACB.
        Try
            Me.Text = dicBloc.Item("TITLE")
            cmd_Valider.Text = dicBloc.Item("OK")
            cmd_Annuler.Text = dicBloc.Item("CANCEL")
            cmd_Precedent.Text = "< " + dicBloc.Item("PREVIOUS")
            strNext = dicBloc.Item("NEXT") + " >"
            strOk = dicBloc.Item("OK")
            grp_Longueur.Text = dicBloc.Item("GRPLONGUEUR")
            etq_Lenght.Text = dicBloc.Item("LENGTH")
            grp_Decoupe.Text = dicBloc.Item("GRPCUTTING")
            etq_Diameter.Text = dicBloc.Item("DIAMETER")
            etq_Spacing.Text = dicBloc.Item("SPACING")
            grp_Masse.Text = dicBloc.Item("GRPMASS")
            etq_Masse.Text = dicBloc.Item("MASS")
            grp_NombreO.Text = dicBloc.Item("GRPNOMBRE")
            etq_NombreOuv.Text = dicBloc.Item("NUMBER")
            grp_MontantExtremites.Text = dicBloc.Item("GRPPOST")
            opt_WIndentiques.Text = dicBloc.Item("SYMENDWPOST")
            opt_WOrigine.Text = dicBloc.Item("LEFTWPOST")
            opt_WExtremite.Text = dicBloc.Item("RIGHTWPOST")
        Catch ex As Exception
            strErrorLecture = "Problème dans la lecture des champs langue"
            GestionErreursACB(Me.Name, "Gestion Langue", strErrorLecture)
        End Try

        ' iComWnd still holds the caller's value here, because InitialisationFenetre overwrites it
        ' later. Outside the wizard (Nulle) the main button reads OK; inside the wizard it reads
        ' Next.
        If iComWnd = Enu_Fenetre.Nulle Then
            cmd_Valider.Text = strOk
        Else
            cmd_Valider.Text = strNext
        End If
        grp_Draw.Text = ""

    End Sub

    Public Sub InitialisationFenetre()
        Dim i As Integer
        lBuild = True
        Me.Icon = Frm_LorlaZo.Icon

        ' lWizard must be read before the next line overwrites iComWnd. Annuler then stays as the
        ' result whenever the form closes without cmd_Valider or cmd_Precedent, for example
        ' through cmd_Annuler, whose DialogResult is Cancel.
        lWizard = Not (iComWnd = Enu_Fenetre.Nulle)
        iComWnd = Enu_Fenetre.Annuler                         'Au cas où la fenêtre de drawing active cette même fenêtre
        cmd_Precedent.Visible = lWizard   ' Visible en mode saisie par Wizard

        lBuild = True ' ne pas valider les saisies mais tout le temps ajuster le tableau de données
        HelpProvider.HelpNamespace = FileACB.Help
        ' ----------------- Ajout des labels d'unites --------------------------
        sWI = img_Dessin.ClientRectangle.Width : sHI = img_Dessin.ClientRectangle.Height
        ' The span uses the length unit (indUnitLongueur). Diameter, spacing and post widths use
        ' the section dimension unit (indUnitDimensions).
        etq_UnitLenght.Text = tabUnitLongueur(indUnitLongueur)          ' Libellé des unités de longueur
        etq_UnitDiameter.Text = tabUnitLongueur(indUnitDimensions)
        etq_UnitSpacing.Text = tabUnitLongueur(indUnitDimensions)
        etq_UnitwMFin.Text = tabUnitLongueur(indUnitDimensions)
        etq_UnitwMOri.Text = tabUnitLongueur(indUnitDimensions)
        etq_UnitMasse.Text = "kg"


        ' --------------- Preparation du tableau des Error Providers --------------------------
        For i = 1 To nErrorPro
            tabErrorPro.Add(New ErrorProvider)
        Next
        ' --------------- Préparation des fenêtres d'erreur-------------------------------------
        PrepareErreurTextBox(tabErrorPro.Item(0), txt_Longueur, False)             ' 0 = Longueur
        PrepareErreurTextBox(tabErrorPro.Item(1), txt_Diameter, False)             ' 1 = Diamètre
        PrepareErreurTextBox(tabErrorPro.Item(2), txt_Spacing, False)            ' Sera mis à jour sur la Recherche PP
        PrepareErreurTextBox(tabErrorPro.Item(3), txt_MontantOri, False)           ' Montant Origine
        PrepareErreurTextBox(tabErrorPro.Item(4), txt_MontantFin, False)           ' Montant Extremites

        '------------- Préparation des couleurs de fond ------------------------------------------
        txt_Alpha.ForeColor = ColorOK.Couleur : txt_Alpha.BackColor = ColorFixe
        txt_NombreOuv.BackColor = ColorFixe
        txt_Masse.BackColor = ColorFixe
        etq_LimitesEspacement.BackColor = ColorPP
        etq_LimitesDiametre.BackColor = ColorPP
        etq_LimitesAlpha.BackColor = ColorPP

        ' The span is shown but cannot be typed into, so only the cutting parameters drive the
        ' layout.
        txt_Longueur.ReadOnly = True : txt_Longueur.BackColor = ColorFixe
        '================================================================================================================================
        '
        '                      Inialisation des données
        '
        '================================================================================================================================
        ' --------------------- Recopie des données dans la poutre de travail ---------------------------------------------------------
        MyBeam.TransfertFrom(tabPoutres.Item(iPoutreEnCours))

        '-------------------- Inialisation des données -------------------------------------------------------------------------------
        If MyBeam.Ouvertures.Count = 0 Then                            ' Pas d'ouverture
            ' With no openings, a starting layout is made: diameter at 4/5 of the section maximum,
            ' spacing 1.25 times that (alpha 1.25). MAJ_Donnees then runs with TypeEndPost still
            ' Centre from its field default, so it does not read wPGauche or wPDroite.
            Diametre = MyBeam.SectionSup.DiametreMaxiSmartBeam() * 4 / 5    ' Calcul du diamètre générique : 
            Espacement = Diametre * 1.25
            iAjust = 0
            MAJ_Donnees()
        Else
            Diametre = MyBeam.Ouvertures(0).Diametre
            If MyBeam.Ouvertures.Count = 1 Then                           ' Une seule ouverture
                Espacement = Diametre * 1.25
            Else
                ' With two or more openings, the beam's stored spacing is kept. A single opening
                ' has no spacing, so the default ratio is used.
                Espacement = MyBeam.Espacement
            End If

            txt_NombreOuv.Text = Format(MyBeam.Ouvertures.Count, "")
            'checke si contraintes vérifiées pour valider iAjust = 0 ou 1
            If Espacement * (MyBeam.Ouvertures.Count + 1) > MyBeam.PorteeH Then
                ' In Centre mode MAJ_Donnees computes Floor(PorteeH / Espacement) - iAjust. If one
                ' more opening at this spacing would exceed the span, the floor already equals the
                ' current count and iAjust is 0. Example: PorteeH 10, Espacement 0.5, 19 openings.
                ' Then 0.5 × 20 = 10 is not above 10, so iAjust = 1 and Floor(20.0002) - 1 = 19.
                iAjust = 0
            Else
                iAjust = 1
            End If
        End If
        ' The ratio falls back to 1 when the diameter is zero or negative, so the division is
        ' skipped.
        If Diametre > 0 Then Alpha = Espacement / Diametre Else Alpha = 1
        ' The maximum is 1, so the control holds 0 or 1. Its ValueChanged handler does not test
        ' lBuild. Changing the value here (from 0 to 1 when iAjust is 0) therefore runs
        ' MAJ_Donnees at once.
        nup_AdjustNumber.Value = 1 - iAjust

        ' DiaMaxi starts at the section maximum and the two optional LimitesACB criteria can only
        ' lower it. DiaMini can only be raised.
        DiaMaxi = MyBeam.SectionSup.DiametreMaxiSmartBeam()
        DiaMini = DIAMETREMINI
        ' Modif 28 Juin 2013 des limites contextuelles
        If LimitesACB.lCritere_90_Tw Then DiaMaxi = Math.Min(DiaMaxi, LimitesACB.ValCrit90TW * MyBeam.SectionSup.Tw)
        If LimitesACB.lCritere_Ht_Sur_A0 Then
            DiaMaxi = Math.Min(DiaMaxi, MyBeam.SectionSup.Ht / LimitesACB.ValCrit7HtsurA0MINI)
            DiaMini = Math.Max(DiaMini, MyBeam.SectionSup.Ht / LimitesACB.ValCrit7HtsurA0MAXI)
        End If

        ' These are the alpha bounds applied at the extreme diameters, so any spacing with an
        ' admissible diameter lies between them.
        EspMaxi = ALPHAMAXI * DiaMaxi
        EspMini = ALPHAMINI * DiaMini
        AffichageLimiteDiametre()
        AffichageLimiteEspacement()

        WPostMin = WMONTANTMINI
        ' Post width is capped at the section height times ALPHAMAXI.
        WPostMax = MyBeam.SectionSup.Ht * ALPHAMAXI                            '28 Juin 2013

        TypeEndPost = Enu_EndPost.Centre
        ' Both end posts are measured from the first and last openings as laid out. This needs at
        ' least one opening.
        wPGauche = MyBeam.Ouvertures(0).xPos - MyBeam.Ouvertures(0).Diametre / 2
        wPDroite = MyBeam.PorteeH - MyBeam.Ouvertures(MyBeam.Ouvertures.Count - 1).xPos - MyBeam.Ouvertures(MyBeam.Ouvertures.Count - 1).Diametre / 2
        ' Posts equal within PorteeH × EPSILON count as symmetric; for PorteeH 10 that tolerance
        ' is 0.0001. Otherwise Gauche is chosen, so the current left post is held and the right
        ' one derived. Droite is never chosen here.
        If Math.Abs(wPGauche - wPDroite) < MyBeam.PorteeH * EPSILON Then
            TypeEndPost = Enu_EndPost.Centre
        Else
            TypeEndPost = Enu_EndPost.Gauche
        End If

        '================================================================ 
        txt_Longueur.Text = GetStringNoUnit(MyBeam.PorteeH, Enu_TypeVariable.Longueur)
        txt_Diameter.Text = GetStringNoUnit(Diametre, Enu_TypeVariable.Dimension)
        txt_Spacing.Text = GetStringNoUnit(Espacement, Enu_TypeVariable.Dimension)
        txt_Alpha.Text = Format(Espacement / Diametre, "0.000")
        txt_Masse.Text = Format(MyBeam.MasseAcierPP(), "0.")

        ' Checking a radio button raises CheckedChanged, and GestionWPostChanged then sets
        ' TypeEndPost to the same value.
        Select Case TypeEndPost
            Case Enu_EndPost.Centre
                opt_WIndentiques.Checked = True
            Case Enu_EndPost.Droite
                opt_WExtremite.Checked = True
            Case Enu_EndPost.Gauche
                opt_WOrigine.Checked = True
        End Select
        txt_MontantOri.Text = GetStringNoUnit(wPGauche, Enu_TypeVariable.Dimension)
        txt_MontantFin.Text = GetStringNoUnit(wPDroite, Enu_TypeVariable.Dimension)
        ' From here on, the TextChanged handlers validate input and rebuild the openings.
        lBuild = False
    End Sub

    ''' <summary>
    ''' When the opening counts match, openings are updated in place and b records whether any
    ''' diameter or position changed. When the counts differ, the list is rebuilt using the single
    ''' Diametre field. EstModifiee runs only when b is True. Diameter and spacing are always
    ''' copied.
    ''' </summary>
    Public Sub TransfertSaisie()
        Dim b As Boolean = False
        ' transfert du Tableau des Ouvertures en mettant à jour la poutre de travail
        If tabPoutres(iPoutreEnCours).Ouvertures.Count = MyBeam.Ouvertures.Count Then
            For i = 0 To MyBeam.Ouvertures.Count - 1
                If tabPoutres(iPoutreEnCours).Ouvertures.Item(i).Diametre <> MyBeam.Ouvertures.Item(i).Diametre Then b = True
                tabPoutres(iPoutreEnCours).Ouvertures.Item(i).Diametre = MyBeam.Ouvertures.Item(i).Diametre
                If tabPoutres(iPoutreEnCours).Ouvertures.Item(i).xPos <> MyBeam.Ouvertures.Item(i).xPos Then b = True
                tabPoutres(iPoutreEnCours).Ouvertures.Item(i).xPos = MyBeam.Ouvertures.Item(i).xPos
            Next
        Else
            b = True
            tabPoutres(iPoutreEnCours).Ouvertures.Clear()
            For i = 1 To MyBeam.Ouvertures.Count
                tabPoutres(iPoutreEnCours).AjouterOuverture(Diametre, MyBeam.Ouvertures(i - 1).xPos)
            Next
        End If
        tabPoutres(iPoutreEnCours).Diametre = Diametre
        tabPoutres(iPoutreEnCours).Espacement = Espacement

        If b Then
            tabPoutres(iPoutreEnCours).EstModifiee()
        End If
    End Sub

    ''' <summary>
    ''' Returns True in every case, so both button handlers always transfer the data and close.
    ''' </summary>
    Public Function ValideSaisie() As Boolean
        Dim bOK As Boolean = True
        ValideSaisie = bOK
    End Function

#End Region '----------------------------------------------------------------------------------------------------

#Region "Gestion des boutons"

    Private Sub cmd_Precedent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Precedent.Click
        If ValideSaisie() Then
            ' matérialisation de l'ouverture en cours
            TransfertSaisie()
            ' Previous sends the caller back to the Section window.
            iComWnd = Enu_Fenetre.Section
            Me.Close()
        End If
    End Sub

    Private Sub cmd_Valider_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Valider.Click
        If ValideSaisie() Then
            '------------------- Cas d'une modif de TypeSmartbeam ---------------------------------------
            TransfertSaisie()
            ' In the wizard, the next window depends on the beam type: a basic slab goes to Dalle,
            ' anything else to Cellules. Outside the wizard, Nulle returns to the drawing window.
            If lWizard Then                           ' Gestion de la suite des saisies 
                If tabPoutres(iPoutreEnCours).Type = Cls_Beam.Enu_TypeBeam.PoutreMixte Then
                    iComWnd = Enu_Fenetre.Dalle
                Else
                    iComWnd = Enu_Fenetre.Cellules
                End If
            Else                                ' Retour à la fenetre de dessin
                iComWnd = Enu_Fenetre.Nulle
            End If
            Me.Close()
        End If
    End Sub

    Private Sub img_Dessin_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles img_Dessin.Paint
        DrawDecoupe(e.Graphics)
    End Sub

#End Region

#Region "Gestion du dessin -------------------------------------------------------------------------------------"
    ''' <summary>
    ''' Fits the beam's bounding box into the picture-box size captured in InitialisationFenetre
    ''' (sWI, sHI), then draws the beam and its openings with the scaling held in MyParAff.
    ''' </summary>
    Sub DrawDecoupe(ByVal MyGr As Graphics)
        Dim xmin As Single, ymin As Single                ' Coin extreme gauche et bas 
        Dim xmax As Single, ymax As Single                 'coin supérieur droit 
        MyBeam.ValeursEnveloppes(xmin, xmax, ymin, ymax, False)
        '-------- Définition des limites de l'affichage ----------------------------------------------
        ParametresAffichage(MyParAff, xmin, ymin, xmax - xmin, ymax - ymin, sWI, sHI)
        MyBeam.FilledDrawBasic(MyGr, sHI, sWI, MyParAff, False, True, True, False, False, False, True, 0)   'Commentaire par défaut
    End Sub
#End Region

#Region "Gestion des longueurs"
    ''' <summary>
    ''' txt_Longueur is read-only, so this runs only when code sets its text while lBuild is False.
    ''' The bounds are converted to display units by dividing by kUnitLongueur, and the accepted
    ''' value is multiplied back.
    ''' </summary>
    Private Sub txt_Longueur_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_Longueur.TextChanged
        If Not lBuild Then
            Dim res As Integer
            Dim valeur As Single

            res = ValideSaisieTextBox(sender, True, PORTEEMIN / kUnitLongueur(indUnitLongueur), True, PORTEEMAX / kUnitLongueur(indUnitLongueur), valeur)
            ' On error the text turns red and the current openings are left as they are.
            If res <> 0 Then ' erreurs de saisie
                sender.ForeColor = ColorError.Couleur
                Exit Sub
            End If
            sender.ForeColor = ColorOK.Couleur
            tabErrorPro.Item(0).SetError(txt_Longueur, "")
            MyBeam.PorteeH = valeur * kUnitLongueur(indUnitLongueur)           ' Stockage des nouvelles valeurs
            MAJ_Donnees()
        End If
    End Sub
#End Region

#Region "Gestion des espacements et des alphas"
    ''' <summary>
    ''' Checks the spacing against the absolute EspMini..EspMaxi, stores it and refreshes the
    ''' diameter limit labels, then re-reads txt_Diameter. Diametre, Espacement and Alpha are
    ''' committed, and MAJ_Donnees runs, only when both values and their ratio are in range.
    ''' Otherwise AnnuleSolution removes all openings.
    ''' </summary>
    Private Sub txt_Spacing_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_Spacing.TextChanged
        If Not lBuild Then
            Dim res As Integer
            ' The local Alpha hides the field, so the field must be written as Me.Alpha.
            Dim Di As Double, Es As Double, Alpha As Double
            Dim Dia As Double, Esp As Double
            Dim DiLim As Boolean, EsLim As Boolean

            res = ValideSaisieTextBox(txt_Spacing, True, EspMini / kUnitLongueur(indUnitDimensions), True, EspMaxi / kUnitLongueur(indUnitDimensions), Es)
            DiLim = res = 0
            tabErrorPro.Item(1).SetError(txt_Spacing, "")
            If Not DiLim Then
                txt_Spacing.ForeColor = ColorError.Couleur
                AnnuleSolution()
                Exit Sub
            End If

            '-------------------- Ici alpha = erreur et Es <= EspMaxi -------------------------
            Espacement = Es * kUnitLongueur(indUnitDimensions)
            '-------------------- Actualisation des limites de diamètre et espacement ----------
            AffichageLimiteDiametre()

            res = ValideSaisieTextBox(txt_Diameter, True, DiaMini / kUnitLongueur(indUnitDimensions), True, DiaMaxi / kUnitLongueur(indUnitDimensions), Di)
            DiLim = res = 0
            If DiLim Then
                '-------------------- ici Esp < espMaxi et diametre dans les limites -------------------------
                Dia = Di * kUnitLongueur(indUnitDimensions)
                Esp = Es * kUnitLongueur(indUnitDimensions)
                Alpha = Esp / Dia
                ' Tolerant test: passes when Alpha > ALPHAMINI × (1 − EPSILON) and Alpha <
                ' ALPHAMAXI × (1 + EPSILON). A ratio lying exactly on a bound is accepted.
                EsLim = (Alpha / ALPHAMINI - 1 + EPSILON > 0) And (1 - Alpha / ALPHAMAXI + EPSILON > 0)
                If EsLim Then  'Alpha est dans les limites
                    txt_Diameter.ForeColor = ColorOK.Couleur
                    txt_Spacing.ForeColor = ColorOK.Couleur
                    txt_Alpha.ForeColor = ColorOK.Couleur
                    Espacement = Es * kUnitLongueur(indUnitDimensions)
                    Diametre = Di * kUnitLongueur(indUnitDimensions)
                    Me.Alpha = Alpha
                    txt_Alpha.Text = Format(Me.Alpha, "0.000")
                    MAJ_Donnees()
                    Exit Sub
                Else                                     'Alpha est hors limites
                    ' The ratio is out of range. Spacing and alpha are flagged because spacing was
                    ' the field just edited, and the offending ratio is still shown.
                    txt_Diameter.ForeColor = ColorOK.Couleur
                    txt_Spacing.ForeColor = ColorError.Couleur
                    txt_Alpha.ForeColor = ColorError.Couleur
                    txt_Alpha.Text = Format(Alpha, "0.000")
                    AnnuleSolution()
                    Exit Sub
                End If
            Else
                ' The diameter text is outside its own bounds, so it is flagged instead of the
                ' spacing.
                txt_Diameter.ForeColor = ColorError.Couleur
                txt_Spacing.ForeColor = ColorOK.Couleur
                txt_Alpha.ForeColor = ColorOK.Couleur
                AnnuleSolution()
                Exit Sub
            End If
        End If

    End Sub

    ''' <summary>
    ''' Mirrors the spacing handler. The diameter is validated and stored first, the spacing limit
    ''' labels are refreshed, then txt_Spacing is re-read and the ratio checked.
    ''' </summary>
    Private Sub txt_Diameter_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_Diameter.TextChanged
        If Not lBuild Then
            Dim res As Integer
            Dim Di As Double, Es As Double, Alpha As Double
            Dim Dia As Double, Esp As Double
            Dim DiLim As Boolean, EsLim As Boolean

            res = ValideSaisieTextBox(txt_Diameter, True, DiaMini / kUnitLongueur(indUnitDimensions), True, DiaMaxi / kUnitLongueur(indUnitDimensions), Di)
            DiLim = res = 0
            tabErrorPro.Item(2).SetError(txt_Diameter, "") 'remise à zéro si erreur sur warning depuis Sub End post
            If Not DiLim Then
                txt_Diameter.ForeColor = ColorError.Couleur
                AnnuleSolution()
                Exit Sub
            End If

            '-------------------- Ici alpha = erreur et Es <= EspMaxi -------------------------
            Diametre = Di * kUnitLongueur(indUnitDimensions)
            '-------------------- Actualisation des limites de diamètre et espacement ----------
            AffichageLimiteEspacement()

            res = ValideSaisieTextBox(txt_Spacing, True, EspMini / kUnitLongueur(indUnitDimensions), True, EspMaxi / kUnitLongueur(indUnitDimensions), Es)
            DiLim = res = 0
            If DiLim Then
                '-------------------- ici Esp < espMaxi et diametre dans les limites -------------------------
                Dia = Di * kUnitLongueur(indUnitDimensions)
                Esp = Es * kUnitLongueur(indUnitDimensions)
                Alpha = Esp / Dia
                ' Strict test: needs Alpha > ALPHAMINI × (1 + EPSILON) and Alpha < ALPHAMAXI × (1
                ' − EPSILON). A ratio exactly on a bound is treated as out of range here.
                EsLim = Alpha / ALPHAMINI - 1 > EPSILON And 1 - Alpha / ALPHAMAXI > EPSILON
                If EsLim Then  'Alpha est dans les limites
                    txt_Diameter.ForeColor = ColorOK.Couleur
                    txt_Spacing.ForeColor = ColorOK.Couleur
                    txt_Alpha.ForeColor = ColorOK.Couleur
                    Espacement = Es * kUnitLongueur(indUnitDimensions)
                    Diametre = Di * kUnitLongueur(indUnitDimensions)
                    Me.Alpha = Alpha
                    txt_Alpha.Text = Format(Me.Alpha, "0.000")
                    MAJ_Donnees()
                    Exit Sub
                Else                                     'Alpha est hors limites
                    ' The diameter is flagged because it is the field just edited.
                    txt_Diameter.ForeColor = ColorError.Couleur
                    txt_Spacing.ForeColor = ColorOK.Couleur
                    txt_Alpha.ForeColor = ColorError.Couleur
                    txt_Alpha.Text = Format(Alpha, "0.000")
                    AnnuleSolution()
                    Exit Sub
                End If
            Else
                txt_Diameter.ForeColor = ColorOK.Couleur
                txt_Spacing.ForeColor = ColorError.Couleur
                txt_Alpha.ForeColor = ColorOK.Couleur
                AnnuleSolution()
                Exit Sub
            End If
        End If

    End Sub
#End Region

#Region "Gestion du type de montant en extrémité"

    ''' <summary>
    ''' Only records the mode; the openings are recomputed at the next MAJ_Donnees. The event fires
    ''' for both the button being unchecked and the one being checked. Reading all three buttons
    ''' gives the same result either time.
    ''' </summary>
    Private Sub GestionWPostChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles opt_WIndentiques.CheckedChanged, opt_WOrigine.CheckedChanged, opt_WExtremite.CheckedChanged
        '--------------------- Radio button coché --------------------------------------------
        If opt_WIndentiques.Checked Then                        ' 3 Cas possible
            TypeEndPost = Enu_EndPost.Centre
        ElseIf opt_WOrigine.Checked Then
            TypeEndPost = Enu_EndPost.Gauche
        ElseIf opt_WExtremite.Checked Then
            TypeEndPost = Enu_EndPost.Droite
        End If
    End Sub

    ''' <summary>
    ''' Recomputes the opening count and start position, rebuilds the openings, updates the mass,
    ''' derives the end posts that are not held, and redraws the beam.
    ''' </summary>
    Sub MAJ_Donnees()
        Dim PorteeC As Single
        '----------------------------- Mise à jour du nombre d'ouverture -----------------------------------
        Select Case TypeEndPost
            Case Enu_EndPost.Centre
                ' The 1.00001 factor keeps Floor from losing an opening when the span is an exact
                ' multiple of the spacing but Single arithmetic lands just below it.
                PorteeC = MyBeam.PorteeH * 1.00001
            Case Enu_EndPost.Droite
                ' When one post is held, only the length beyond that post, plus half a spacing, is
                ' counted. Gauche example: L 10, wPGauche 0.1, D 0.4, E 0.5 gives 10.0001 − 0.1 −
                ' 0.2 + 0.25 = 9.9501. Then Floor(19.9002) = 19 openings.
                PorteeC = MyBeam.PorteeH * 1.00001 - wPDroite - Diametre / 2 + Espacement / 2
            Case Enu_EndPost.Gauche
                PorteeC = MyBeam.PorteeH * 1.00001 - wPGauche - Diametre / 2 + Espacement / 2
        End Select

        ' iAjust 1 removes one opening. The Double returned by Math.Floor is converted to Integer
        ' on assignment.
        NombreO = Math.Floor(PorteeC / Espacement) - iAjust

        txt_NombreOuv.Text = Format(NombreO, "0")
        '----------------------------- Mise à jour de l'abscisse départ -------------------------------------
        Dim xDepart As Single
        Select Case TypeEndPost
            Case Enu_EndPost.Centre
                ' Centres the group of openings on the span. With L 10, E 0.5 and 20 openings: (10
                ' − 10)/2 + 0.25 = 0.25, so centres run from 0.25 to 9.75. With D 0.4, both posts
                ' come out at 0.05.
                xDepart = (MyBeam.PorteeH - NombreO * Espacement) / 2 + Espacement / 2
            Case Enu_EndPost.Droite
                ' The last centre sits one radius inside the held right post, and the first is
                ' counted back N − 1 spacings from it.
                xDepart = MyBeam.PorteeH - wPDroite - Diametre / 2 - (NombreO - 1) * Espacement
            Case Enu_EndPost.Gauche
                ' The first centre sits one radius past the held left post. In the example that is
                ' 0.1 + 0.2 = 0.3, the last centre is 0.3 + 18 × 0.5 = 9.3, and wPDroite becomes
                ' 10 − 9.3 − 0.2 = 0.5.
                xDepart = wPGauche + +Diametre / 2
        End Select

        Dim xpos As Single, i As Integer
        ' Openings are recreated from scratch each time, all with the same diameter.
        MyBeam.Ouvertures.Clear()
        For i = 0 To NombreO - 1
            xpos = xDepart + i * Espacement
            MyBeam.AjouterOuverture(Diametre, xpos)
        Next
        '----------------------------- Mise à jour du poids d'acier PP -------------------------------------
        Dim Masse As Single
        Masse = MyBeam.MasseAcierPP()
        txt_Masse.Text = Format(Masse, "0.")
        '----------------------------- Mise à jour des montants --------------------------------------------
        If TypeEndPost <> Enu_EndPost.Gauche Then
            ' Posts that are not held are measured back from the openings, which needs NombreO ≥
            ' 1. Writing txt_MontantOri raises TextChanged, which returns at once because
            ' opt_WOrigine is not checked in this mode.
            wPGauche = MyBeam.Ouvertures.Item(0).xPos - MyBeam.Ouvertures.Item(0).Diametre / 2
            txt_MontantOri.Text = GetStringNoUnit(wPGauche, Enu_TypeVariable.Dimension)
        End If
        If TypeEndPost <> Enu_EndPost.Droite Then
            wPDroite = MyBeam.PorteeH - MyBeam.Ouvertures.Item(MyBeam.Ouvertures.Count - 1).xPos _
                        - MyBeam.Ouvertures.Item(MyBeam.Ouvertures.Count - 1).Diametre / 2
            txt_MontantFin.Text = GetStringNoUnit(wPDroite, Enu_TypeVariable.Dimension)
        End If
        '---------------------------- Dessin de la poutre du haut ----------------------------------------
        img_Dessin.Invalidate()
    End Sub

    ''' <summary>
    ''' After invalid input the beam keeps no openings, so the drawing and mass show the uncut beam
    ''' until valid input calls MAJ_Donnees again.
    ''' </summary>
    Sub AnnuleSolution()
        ' Mise à jour du dessin vide des ouvertures
        MyBeam.Ouvertures.Clear()
        img_Dessin.Invalidate()
        txt_Masse.Text = Format(MyBeam.MasseAcierPP, "0.")
    End Sub

    Private Sub nup_AdjustNumber_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nup_AdjustNumber.ValueChanged
        ' Value 0 gives iAjust 1, one opening fewer. Value 1 gives iAjust 0, the full floor count.
        iAjust = 1 - nup_AdjustNumber.Value
        MAJ_Donnees()
    End Sub

    Private Sub txt_MontantOri_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_MontantOri.TextChanged
        If lBuild Then Exit Sub                 ' Pas de validation pendant le build de la fenêtre
        ' This test also stops MAJ_Donnees from re-entering here when it writes the derived left
        ' post.
        If Not opt_WOrigine.Checked Then Exit Sub ' Pas de validation si le montant à gauche n'est pas coché
        Dim wp As Double, res As Integer
        res = ValideSaisieTextBox(sender, True, WPostMin / kUnitLongueur(indUnitDimensions), True, WPostMax / kUnitLongueur(indUnitDimensions), wp)
        If res <> 0 Then ' erreurs de saisie
            sender.ForeColor = ColorError.Couleur
            Exit Sub
        End If
        sender.ForeColor = ColorOK.Couleur
        tabErrorPro.Item(3).SetError(txt_MontantOri, "")
        ' The held left post. MAJ_Donnees lays out the openings starting from it.
        wPGauche = wp * kUnitLongueur(indUnitDimensions)           ' Stockage des nouvelles valeurs
        MAJ_Donnees()
    End Sub

    Private Sub txt_MontantOri_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_MontantOri.Enter
        opt_WOrigine.Checked = True
    End Sub


    Private Sub txt_MontantFin_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_MontantFin.TextChanged
        If lBuild Then Exit Sub                 ' Pas de validation pendant le build de la fenêtre
        ' This test also stops MAJ_Donnees from re-entering here when it writes the derived right
        ' post.
        If Not opt_WExtremite.Checked Then Exit Sub ' Pas de validation si le montant à droite n'est pas coché
        Dim wp As Double, res As Integer

        res = ValideSaisieTextBox(sender, True, WPostMin / kUnitLongueur(indUnitDimensions), True, WPostMax / kUnitLongueur(indUnitDimensions), wp)
        If res <> 0 Then ' erreurs de saisie
            sender.ForeColor = ColorError.Couleur
            Exit Sub
        End If
        sender.ForeColor = ColorOK.Couleur
        tabErrorPro.Item(4).SetError(txt_MontantFin, "")
        ' The held right post. MAJ_Donnees counts the openings back from it.
        wPDroite = wp * kUnitLongueur(indUnitDimensions)           ' Stockage des nouvelles valeurs
        MAJ_Donnees()
    End Sub

    Private Sub txt_MontantFin_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_MontantFin.Enter
        opt_WExtremite.Checked = True
    End Sub
#End Region

#Region "Gestion Générale"

    ''' <summary>
    ''' Selects the whole text on entry. The late-bound calls on sender rely on Option Strict Off.
    ''' </summary>
    Private Sub GestionEnterTextBox(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_Longueur.Enter, txt_Masse.Enter, txt_Spacing.Enter, txt_NombreOuv.Enter, txt_Diameter.Enter, txt_MontantOri.Enter, txt_MontantFin.Enter, txt_Alpha.Enter
        sender.HideSelection = False
        sender.selectall()
    End Sub

    Private Sub GestionExitTextBox(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_Longueur.Leave, txt_Masse.Leave, txt_Spacing.Leave, txt_NombreOuv.Leave, txt_Diameter.Leave, txt_MontantOri.Leave, txt_MontantFin.Leave, txt_Alpha.Leave
        sender.HideSelection = True
    End Sub

#End Region

#Region "Affichage limites d'espacement et ADiametre"

    ''' <summary>
    ''' With context on, the diameter is kept within Espacement / ALPHAMAXI ≤ Diametre ≤ Espacement
    ''' / ALPHAMINI, clipped to DiaMini..DiaMaxi. The ratio then stays within the alpha bounds.
    ''' </summary>
    Private Sub LimitesContextuellesDiametre(ByVal lContexte As Boolean, ByVal Espacement As Double, ByRef DiaMax As Double, ByRef DiaMin As Double)
        If lContexte Then
            DiaMax = Math.Min(DiaMaxi, Espacement / ALPHAMINI)
            DiaMin = Math.Max(DiaMini, Espacement / ALPHAMAXI)
        Else
            DiaMax = DiaMaxi
            DiaMin = DiaMini
        End If
    End Sub

    Private Sub AffichageLimiteDiametre()
        Dim DiaMax As Double, DiaMin As Double
        LimitesContextuellesDiametre(lLimitesContextuelles, Me.Espacement, DiaMax, DiaMin)
        ' The first label shows the absolute limits, the second the limits narrowed by the current
        ' spacing. Me.Espacement is passed explicitly because the helper's parameter shares the
        ' name.
        etq_LimitesDiametre.Text = GetStringInUnit(DiaMini, Enu_TypeVariable.Dimension, 4, 3, False) + " <= a0 <= " + GetStringInUnit(DiaMaxi, Enu_TypeVariable.Dimension, 4, 3, True)
        etq_LimitesDiametre2.Text = GetStringInUnit(DiaMin, Enu_TypeVariable.Dimension, 4, 3, False) + " <= a0(e) <= " + GetStringInUnit(DiaMax, Enu_TypeVariable.Dimension, 4, 3, True)
    End Sub

    ''' <summary>
    ''' With context on, the spacing is kept within Diametre × ALPHAMINI ≤ e ≤ Diametre × ALPHAMAXI,
    ''' clipped to EspMini..EspMaxi.
    ''' </summary>
    Private Sub LimitesContextuellesEspacement(ByVal lContexte As Boolean, ByVal Diametre As Double, ByRef EspMax As Double, ByRef EspMin As Double)
        If lContexte Then
            EspMax = Math.Min(EspMaxi, Diametre * ALPHAMAXI)
            EspMin = Math.Max(EspMini, Diametre * ALPHAMINI)
        Else
            EspMax = EspMaxi
            EspMin = EspMini
        End If
    End Sub

    Private Sub AffichageLimiteEspacement()
        Dim EspMax As Double, EspMin As Double
        ' Uses the committed Diametre field, which the diameter handler sets just before calling
        ' this.
        LimitesContextuellesEspacement(lLimitesContextuelles, Diametre, EspMax, EspMin)
        etq_LimitesEspacement.Text = GetStringInUnit(EspMini, Enu_TypeVariable.Dimension, 4, 3, False) + " <= e <= " + GetStringInUnit(EspMaxi, Enu_TypeVariable.Dimension, 4, 3, True)
        etq_LimitesEspacement2.Text = GetStringInUnit(EspMin, Enu_TypeVariable.Dimension, 4, 3, False) + " <= e(a0) <= " + GetStringInUnit(EspMax, Enu_TypeVariable.Dimension, 4, 3, True)
    End Sub


#End Region
End Class
