Option Explicit On
''' <summary>
''' Dialog that reads the beam at TabPoutres(iPoutreEnCours) to show its self-weight and, for slab
''' beams, keeps an edited automatic/custom slab-load choice in the fields below until cmd_Valider
''' writes it back to the beam's Dalle.
''' </summary>
Public Class Frm_InfoPoidsPoutre

    'Récupération des couleurs 
    Dim ColorFixe As New Cls_Couleurs(Color.LightGray)
    ''' <summary>
    ''' Background used only for txt_Lineic, so the load per length stands out from the grey
    ''' read-only fields.
    ''' </summary>
    Dim ColorPP As Color = Color.LightSkyBlue

    ''' <summary>
    ''' These values live between events: the radio handlers, the TextChanged handler and
    ''' TransfertSaisie all read and update them.
    ''' </summary>
    Dim lAutoPPDalle As Boolean  'Variables Cachées
    ''' <summary>
    ''' Holds the custom surface load after conversion with the kUnitForces/kUnitLongueur factors
    ''' (see txt_EquivalentQ_TextChanged), not the text as typed.
    ''' </summary>
    Dim EquivalentQ As Double
    Dim MasseAcier As Double
    Dim MasseBeton As Double
    Dim MasseBac As Double
    ''' <summary>
    ''' Captured before any recolouring so that custom mode can give txt_EquivalentQ back its
    ''' editable background.
    ''' </summary>
    Dim ColorOrigine As Color 'sauvegarde de la valeur d'origine

    ''' <summary>
    ''' Set once in InitialisationFenetre; ValideSaisie and TransfertSaisie do nothing beyond
    ''' closing when it is False.
    ''' </summary>
    Dim lMixte As Boolean 'est-ce une poutre mixte??

    ''' <summary>
    ''' Both steps read TabPoutres(iPoutreEnCours), so the caller must set the current beam index
    ''' before showing the form.
    ''' </summary>
    Private Sub Frm_InfoPoidsPoutre_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        GestionLangue()
        InitialisationFenetre()
    End Sub

    Private Sub GestionLangue()
        'Gestion de la langue
        Dim OneLigneOfFILE As New cls_LinesOfFile(FileACB.Langue, "#FRMINFOPP")

        Dim BlocFILE As New Dictionary(Of String, String)
        OneLigneOfFILE.CreationBloc(BlocFILE)

        Dim LeSymbole As String

        Try
            Me.Text = BlocFILE("TITLE")

            'mise à jour du bouton de validation
            If TabPoutres.Item(iPoutreEnCours).Type = Cls_Beam.Enu_TypeBeam.PoutreMixte Then
                cmd_Valider.Text = BlocFILE("OK") 'ok
            Else
                cmd_Valider.Text = BlocFILE("CLOSE") 'fermer
            End If

            cmd_Annuler.Text = BlocFILE("CANCEL") 'annuler
            grp_Parametres.Text = BlocFILE("PARAMETERS") 'Parametres retenus

            ' The first load case's symbol is substituted into the INFO text by RemplaceDollar.
            LeSymbole = TabPoutres.Item(iPoutreEnCours).Chargements(0).Symbole
            etq_Info.Text = RemplaceDollar((BlocFILE("INFO")), LeSymbole)

            etq_Etiquette.Text = BlocFILE("BEAM") 'etiquette de la poutre
            etq_Pesanteur.Text = BlocFILE("GRAVITY") & " g" 'Pesanteur
            etq_TotalMass.Text = BlocFILE("TOTALMASS")
            etq_Lineic.Text = BlocFILE("LINEIC")

            grp_Acier.Text = BlocFILE("STEEL") 'steel
            etq_Masse.Text = BlocFILE("MASS") ' masse acier
            etq_RhoAcier.Text = BlocFILE("RHOACIER") 'Rho acier

            grp_Slab.Text = BlocFILE("SLAB")
            etq_SlabMass.Text = BlocFILE("MASS")
            etq_BacMass.Text = BlocFILE("MASSBAC")
            etq_RhoBeton.Text = BlocFILE("RHOCONCRETE")
            etq_SlabWidth.Text = BlocFILE("WSLAB") 'largeur de la dalle
            etq_SlabSurf.Text = BlocFILE("EQUIVALENTQ") '"Poids Propre Equivalent Surfacique"

            grp_OptMasseDalle.Text = BlocFILE("GRPSLABM")
            opt_MasseDalleAutomatique.Text = BlocFILE("AUTOSLABM")
            opt_MasseDalleCustom.Text = BlocFILE("CUSTOMSLABM")


        Catch ex As Exception
            ' A missing key stops the remaining assignments, so later labels keep their designer
            ' text.
            GestionErreursACB(Me.Name, "GestionLangue", "Probleme dans la lecture des champs langue")
        End Try


    End Sub

    Private Sub InitialisationFenetre()

        ' Icone de la fenetre == icone standard
        Me.Icon = Frm_LorlaZo.Icon

        'HelpProvider
        Me.HelpProvider.HelpNamespace = FileACB.Help

        ' Must run before MAJ_CalculPPDalle changes this BackColor.
        ColorOrigine = Me.txt_EquivalentQ.BackColor 'sauvegarde de la couleur blanche

        ' Unités
        etq_UnitMasse.Text = "kg" 'unités Masses
        etq_UnitSlabMass.Text = "kg"
        etq_UnitBacMass.Text = "kg"
        etq_UnitTotalMass.Text = "kg"

        etq_UnitPesanteur.Text = "m/s2"
        etq_UnitRhoAcier.Text = "kg/m3"
        etq_UnitRhoBeton.Text = "kg/m3"
        ' Length and force units come from the current global unit indices, so displayed values
        ' must use the same indices through GetStringInUnit/GetStringNoUnit.
        etq_UnitSlabWidth.Text = tabUnitLongueur(indUnitLongueur)
        etq_UnitSlabSurf.Text = tabUnitForces(indUnitForces) & "/" & tabUnitLongueur(indUnitLongueur) & "2"
        etq_UnitEqQ.Text = tabUnitForces(indUnitForces) & "/" & tabUnitLongueur(indUnitLongueur) & "2"
        etq_UnitLineic.Text = tabUnitForces(indUnitForces) & "/" & tabUnitLongueur(indUnitLongueur)

        'Récupérations des données
        Dim LargeurSlab As Double
        Dim MasseTotaleSurLineaire As Double

        LargeurSlab = TabPoutres.Item(iPoutreEnCours).LargeurSurfacicLoad

        'Mise à jour de la couleur
        txt_SlabWidth.BackColor = ColorFixe.Couleur
        txt_SlabMass.BackColor = ColorFixe.Couleur
        txt_BacMass.BackColor = ColorFixe.Couleur
        txt_RhoBeton.BackColor = ColorFixe.Couleur
        txt_RhoAcier.BackColor = ColorFixe.Couleur
        txt_Pesanteur.BackColor = ColorFixe.Couleur
        txt_Masse.BackColor = ColorFixe.Couleur
        txt_Etiquette.BackColor = ColorFixe.Couleur
        txt_TotalMass.BackColor = ColorFixe.Couleur
        txt_SlabSurf.BackColor = ColorFixe.Couleur

        txt_Lineic.BackColor = ColorPP

        MasseAcier = TabPoutres.Item(iPoutreEnCours).MasseAcierPP
        MasseBeton = 0

        txt_Etiquette.Text = TabPoutres.Item(iPoutreEnCours).BeamID
        txt_Masse.Text = Format(MasseAcier, "0")
        txt_Pesanteur.Text = Format(G, "0.00")
        txt_RhoAcier.Text = Format(RHOACIER, "0.")

        ' Both slab types count as composite here, while the OK/CLOSE caption in GestionLangue
        ' checks PoutreMixte only.
        lMixte = TabPoutres.Item(iPoutreEnCours).Type = Cls_Beam.Enu_TypeBeam.PoutreMixte Or TabPoutres.Item(iPoutreEnCours).Type = Cls_Beam.Enu_TypeBeam.LWOMixte

        If lMixte = True Then
            'Debut du cas POUTRE MIXTE
            grp_Slab.Visible = True
            grp_OptMasseDalle.Visible = True
            cmd_Annuler.Visible = True

            txt_RhoAcier.Text = Format(RHOACIER, "0.")
            txt_RhoBeton.Text = Format(TabPoutres.Item(iPoutreEnCours).Dalle.Beton.Densite, "0.")

            'Masse du beton ramené a la portée
            MasseBeton = TabPoutres.Item(iPoutreEnCours).PorteeH * TabPoutres.Item(iPoutreEnCours).Dalle.GetMasseLineic(LargeurSlab)
            ' Concrete mass = span PorteeH times the slab's mass per length for width LargeurSlab;
            ' decking mass below uses the same pattern.
            txt_SlabMass.Text = Format(MasseBeton, "0.")
            txt_SlabWidth.Text = GetStringNoUnit(LargeurSlab, Enu_TypeVariable.Longueur)

            'Masse du bac acier ramené a la portée
            MasseBac = TabPoutres.Item(iPoutreEnCours).PorteeH * TabPoutres.Item(iPoutreEnCours).Dalle.GetMasseLineicBac(LargeurSlab)
            txt_BacMass.Text = Format(MasseBac, "0.")

            Dim PPEquivalentQ As Double
            Dim LongueurSlab As Double

            ' Loaded slab area, span times width, e.g. 5 and 2 give 10.
            LongueurSlab = TabPoutres.Item(iPoutreEnCours).PorteeH * LargeurSlab

            'Calcul de la charge équivalente Surfacique
            PPEquivalentQ = (MasseBeton + MasseBac) * G / LongueurSlab
            txt_SlabSurf.Text = GetStringInUnit(PPEquivalentQ, Enu_TypeVariable.ForceSurfacique, 4, 3, False)


            ' The stored values must be loaded before the radio button is checked below, because
            ' checking it fires GestChangeCalculPPDalle, which already uses them and copies
            ' txt_SlabSurf.Text.
            lAutoPPDalle = TabPoutres.Item(iPoutreEnCours).Dalle.lAutoPP
            EquivalentQ = TabPoutres.Item(iPoutreEnCours).Dalle.EquivalentQ

            If lAutoPPDalle = True Then
                opt_MasseDalleAutomatique.Checked = True
            Else
                opt_MasseDalleCustom.Checked = True
            End If

            ' Called again in case the handler did not fire because the button was already
            ' checked.
            AffichePoidsPropreMixte()

            'Fin du cas POUTRE MIXTE
        Else
            'Debut Cas NON POUTRE MIXTE

            'Resize de la fenetre
            Dim MargeDroite As Integer = Me.Width - grp_Slab.Left - grp_Slab.Width

            grp_Slab.Visible = False
            grp_OptMasseDalle.Visible = False
            cmd_Annuler.Visible = False

            ' MargeDroite was measured before hiding, so the right margin is kept: if Width is 658
            ' the margin is 658 - 630 = 28 and the new width 12 + 306 + 28 = 346.
            Me.Width = grp_Acier.Left + grp_Acier.Width + MargeDroite

            MasseTotaleSurLineaire = MasseAcier

            txt_TotalMass.Text = Format(MasseTotaleSurLineaire, "0.")

            ' Shows the first distributed load of the first load case rather than a value computed
            ' from MasseAcier.
            txt_Lineic.Text = GetStringInUnit(TabPoutres.Item(iPoutreEnCours).Chargements.Item(0).DistributedLoads(0).ForceQ1, Enu_TypeVariable.ForceLineique, 4, 3, False)

            'Fin Cas NON POUTRE MIXTE
        End If

        'Preparation Erreur 
        PrepareErreurTextBox(Err_EqQ, txt_EquivalentQ, False)

        'Centrage de la fenetre
        Me.Left = (My.Computer.Screen.WorkingArea.Width - Me.Width) / 2

    End Sub

    ''' <summary>
    ''' Handles both buttons, so one switch raises the event twice; each pass reads the automatic
    ''' button, so both give the same state.
    ''' </summary>
    Private Sub GestChangeCalculPPDalle(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles opt_MasseDalleAutomatique.CheckedChanged, opt_MasseDalleCustom.CheckedChanged
        lAutoPPDalle = opt_MasseDalleAutomatique.Checked

        AffichePoidsPropreMixte()
        ' Setting the text here raises txt_EquivalentQ_TextChanged, which re-parses it into
        ' EquivalentQ; in automatic mode EquivalentQ thus takes the computed slab value.
        MAJ_CalculPPDalle()


    End Sub

    Private Sub MAJ_CalculPPDalle()
        txt_EquivalentQ.ReadOnly = lAutoPPDalle

        ' Automatic mode mirrors the computed surface load and locks the box; custom mode shows
        ' the stored EquivalentQ and allows editing.
        If lAutoPPDalle = True Then
            'mise à jour de la couleur de fond 
            txt_EquivalentQ.BackColor = ColorFixe.Couleur
            txt_EquivalentQ.Text = txt_SlabSurf.Text
        Else

            txt_EquivalentQ.BackColor = ColorOrigine
            txt_EquivalentQ.Text = GetStringInUnit(EquivalentQ, Enu_TypeVariable.ForceSurfacique, 4, 3, False)
        End If

    End Sub

    Private Sub AffichePoidsPropreMixte()

        Dim MasseTotale As Double
        Dim MasseTotaleSurLineaire As Double

        If lAutoPPDalle = True Then
            ' Re-asserting Checked raises no event when the value is unchanged, so this does not
            ' recurse into GestChangeCalculPPDalle.
            opt_MasseDalleAutomatique.Checked = True

            MasseTotale = MasseAcier + MasseBeton + MasseBac
            ' E.g. steel 300 + concrete 1200 + decking 100 = 1600, times 9.81 over a span of 5
            ' gives 3139.2.
            MasseTotaleSurLineaire = MasseTotale * G / TabPoutres.Item(iPoutreEnCours).PorteeH 'Ramené a la longueur
        Else
            opt_MasseDalleCustom.Checked = True

            'Il faut d'abord calculer la longueur du Pp Equivalent Lineique
            'qui serait sensé être à la place du Slab
            MasseTotaleSurLineaire = MasseAcier * G / TabPoutres.Item(iPoutreEnCours).PorteeH + _
                EquivalentQ * TabPoutres.Item(iPoutreEnCours).LargeurSurfacicLoad

            MasseTotale = MasseTotaleSurLineaire * TabPoutres.Item(iPoutreEnCours).PorteeH / G
        End If

        txt_TotalMass.Text = Format(MasseTotale, "0.")
        txt_Lineic.Text = GetStringInUnit(MasseTotaleSurLineaire, Enu_TypeVariable.ForceLineique, 4, 3, False)

    End Sub

    Private Sub txt_EquivalentQ_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_EquivalentQ.TextChanged

        Dim ValeurReelle As Double

        Dim EtatSaisie As Integer

        ' Returns 0 for a valid entry; otherwise only the text colour changes and EquivalentQ
        ' keeps its last valid value.
        EtatSaisie = ValideSaisieTextBox(txt_EquivalentQ, True, 0, False, 0, ValeurReelle)

        If EtatSaisie <> 0 Then
            txt_EquivalentQ.ForeColor = ColorError.Couleur
        Else
            txt_EquivalentQ.ForeColor = ColorOK.Couleur
            Err_EqQ.SetError(Me.txt_EquivalentQ, "")

            ' Converts the displayed value with the force and squared length factors, rounded to
            ' Single by CSng: with factors 1000 and 1, an entry of 2.5 gives 2500.
            EquivalentQ = ValeurReelle * CSng(kUnitForces(indUnitForces) / kUnitLongueur(indUnitLongueur) ^ 2)
            AffichePoidsPropreMixte()

        End If

    End Sub

    Private Sub cmd_Annuler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Annuler.Click
        Me.Close()
    End Sub

    Private Sub cmd_Valider_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Valider.Click
        ' The form stays open while validation fails; for a non-composite beam validation always
        ' passes and nothing is transferred.
        If ValideSaisie() = True Then
            TransfertSaisie()
            Me.Close()
        End If

    End Sub

    Private Function ValideSaisie() As Boolean

        ValideSaisie = True 'Tant que pas d'erreur

        If lMixte = True Then
            Dim Erreur As Boolean

            Dim ValeurReelle As Double

            ' Re-checks the text against a lower bound of 0 and sets the error provider message;
            ' the Erreur flag it returns is then combined into the result.
            GestionErreurTextBox(txt_EquivalentQ, Err_EqQ, 0, True, 0, False, kUnitForces(indUnitForces) / kUnitLongueur(indUnitLongueur) ^ 2, Erreur, "Q", BlocMessage("ERRVALEUR"), BlocMessage("ERRVALNUM"), BlocMessage("ERRVALHLIM"), etq_UnitEqQ.Text, ValeurReelle)

            ValideSaisie = ValideSaisie And Erreur

        End If

    End Function

    Private Sub TransfertSaisie()

        Dim lFlagModif As Boolean
        lFlagModif = False


        If lMixte = True Then
            'est AutoPP 
            If TabPoutres(iPoutreEnCours).Dalle.lAutoPP <> lAutoPPDalle Then
                lFlagModif = True
            End If
            TabPoutres(iPoutreEnCours).Dalle.lAutoPP = lAutoPPDalle

            'equivalent Q Slab si mixte
            Dim EquivalentQmoinsUn As Single 'c'est une pression ... ramené en kN/m2
            ' Parses the box text again instead of using EquivalentQ, so the automatic value shown
            ' in the box is what gets stored when automatic mode is on.
            EquivalentQmoinsUn = CSng(TraiteReal(txt_EquivalentQ.Text)) * CSng(kUnitForces(indUnitForces) / kUnitLongueur(indUnitLongueur) ^ 2)
            If EquivalentQmoinsUn <> TabPoutres(iPoutreEnCours).Dalle.EquivalentQ Then
                lFlagModif = True
            End If

            TabPoutres(iPoutreEnCours).Dalle.EquivalentQ = EquivalentQmoinsUn

            'Transfert de Saisie sur les chargements
            Frm_Charges.lAutoPP = lAutoPPDalle

            If lFlagModif = True Then 'si pas de modif du PP, inutile de recalculer
                ' The self-weight is updated before the beam is flagged as modified.
                TabPoutres.Item(iPoutreEnCours).MAJ_PoidsPropre()
                'Ajout de modif sur la poutre
                TabPoutres.Item(iPoutreEnCours).EstModifiee()

            End If

        End If

    End Sub

End Class
