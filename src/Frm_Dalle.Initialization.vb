Option Strict Off
Option Explicit On

Imports System.Resources

Partial Public Class Frm_Dalle
    Inherits System.Windows.Forms.Form

#Region "Evènements"
    ''' <summary>
    ''' The order matters: GestionLangue fills strOK and strNext and reads iComWnd, and
    ''' InitialisationFenetre then uses those strings before it resets iComWnd.
    ''' </summary>
    Private Sub Frm_Dalle_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '
        ' Gestion des langues
        '
        GestionLangue()
        '
        ' Initialisation des variables et constantes
        '
        InitialisationFenetre()

    End Sub
#End Region

#Region "Ecriture fenetre"
    ''' <summary>
    ''' Modification de la langue
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub GestionLangue()
        Dim BlocLangue As Dictionary(Of String, String)
        Dim MyFileLu As cls_LinesOfFile

        ' Reads the "#FRMDALLE" block of the language file, and CreationBloc turns its lines into
        ' a key-to-text dictionary used only in this method.
        MyFileLu = New cls_LinesOfFile(FileACB.Langue, "#FRMDALLE")
        BlocLangue = New Dictionary(Of String, String)
        MyFileLu.CreationBloc(BlocLangue)

        ' The same reader is filled again with the "#FRMDALLEERREURS" block and loaded into
        ' BlocErreur, which is declared outside this method, so the error texts outlive this call.
        RecupereBlocFile(FileACB.Langue, "#FRMDALLEERREURS", MyFileLu.Lines)
        MyFileLu.CreationBloc(BlocErreur)

        ' Any key missing from the language block makes the Dictionary indexer throw
        ' KeyNotFoundException, which is caught below; labels after the failing key keep whatever
        ' text they had before this method ran.
        Try
            '------------------------------------------------------------------------------------
            ' Fenetre générale
            Me.Text = BlocLangue("TITLE")
            cmd_Valider.Text = BlocLangue("OK")
            cmd_Annuler.Text = BlocLangue("CANCEL")
            cmd_Precedent.Text = "< " + BlocLangue("PREVIOUS")
            TabDefinitionDalle.Text = BlocLangue("DEFDALLE")
            grp_TypeDalle.Text = BlocLangue("TYPEDALLE")
            opt_DalleBac.Text = BlocLangue("DALLEBAC")
            opt_DallePleine.Text = BlocLangue("DALLEPLEINE")
            grp_Sens.Text = BlocLangue("SENS")
            opt_SensParallele.Text = BlocLangue("SENSPARALLELE")
            opt_SensPerpendiculaire.Text = BlocLangue("SENSPERPEND")
            grp_Etaiement.Text = BlocLangue("ETAIEMENT")
            opt_EtaiementTotal.Text = BlocLangue("ETAIEMENTTOTAL")
            opt_AucunEtaiement.Text = BlocLangue("AUCUNETAIEMENT")
            grp_Epaisseur.Text = BlocLangue("GRPDEPTH")
            etq_EpDalle.Text = BlocLangue("SLABDEPTH")
            chk_Predalle.Text = BlocLangue("PREDALLE")
            etq_PreSlab.Text = BlocLangue("PRESLABDEPTH")
            ' Symbols such as "e =" and "b1 =" are written in directly and are not looked up in
            ' the language file.
            etq_Predalle.Text = "e ="
            grp_Beton.Text = BlocLangue("GRPBETON")
            etq_ClasseBeton.Text = BlocLangue("CLASSEBETON")
            etq_Densite.Text = BlocLangue("DENSITEBETON")
            etq_Retrait.Text = BlocLangue("RETRAITBETON")
            chk_BetonLeger.Text = BlocLangue("LIGHTCONCRETE")

            ' ----------------------------------------------------------------------------------
            ' Onglet Bac
            TabBac.Text = BlocLangue("STEELSHEET")
            grp_Bac.Text = BlocLangue("DEFBAC")
            opt_DataBase.Text = BlocLangue("BACBASE")
            opt_Dimensions.Text = BlocLangue("BACDIM")
            grp_Representation.Text = ""
            etq_b1.Text = "b1 ="
            etq_b2.Text = "b2 ="
            etq_h.Text = "h ="
            etq_hpg.Text = "hpg ="
            etq_e.Text = "e ="
            etq_FyP.Text = "fyp ="
            chk_BacPrePerce.Text = BlocLangue("HOLES")

            '-------------------------------------------------------------------------------------
            'Onglet goujon
            TabStud.Text = BlocLangue("TABSTUD")
            grp_Stud.Text = BlocLangue("DEFSTUD")
            opt_Goujons.Text = BlocLangue("WSTUD")
            opt_Hilti.Text = BlocLangue("HSTUD")
            etq_StudH.Text = BlocLangue("STUDHEIGHT")
            etq_StudPhi.Text = BlocLangue("STUDDIAMETER")
            etq_StudFy.Text = BlocLangue("STUDFY") + " fy ="
            etq_StudFu.Text = BlocLangue("STUDFU") + " fu ="
            grp_DessinStud.Text = ""
            grp_DimensionsStud.Text = BlocLangue("STUDDIM")
            '------------------------------------------------------------------------------------
            ' Onglet Hilti
            grp_Hilti.Text = BlocLangue("STUDDIM")
            etq_HiltiHt.Text = BlocLangue("HILTIHEIGHT")
            etq_HiltiPRd1.Text = BlocLangue("HILTIPRD1")
            etq_HiltiPRd2.Text = BlocLangue("HILTIPRD2")

            '------------------------------------------------------------------------------------
            ' Onglet Connection
            TabConnection.Text = BlocLangue("TABCONNECTION")
            grp_DessinSemelle.Text = ""
            grp_Connection.Text = BlocLangue("GRPCONNECTION")
            cmd_Ajouter.Text = BlocLangue("ADDZONE")
            cmd_Supprimer.Text = BlocLangue("DELZONE")
            ' The width header uses the indUnitLongueur unit, while the spacing text below uses
            ' indUnitDimensions, so the two can show different units.
            txt_Largeur.Text = BlocLangue("ZONEWIDTH") + " (" + tabUnitLongueur(indUnitLongueur) + ")"
            txt_NbRows.Text = BlocLangue("ZONENBROWS")
            ' The spacing caption is stored in strEspacement rather than put on a control here, so
            ' it can be reused elsewhere on the form.
            strEspacement = BlocLangue("ZONESPACING") + " (" + tabUnitLongueur(indUnitDimensions) + ")"
            txt_OrientationHilti.Text = BlocLangue("ORIENTHILTI")
            '------------------------------------------------------------------------------------
            ' Onglet armatures transversales
            TabArmaTrans.Text = BlocLangue("TABTREINF")
            grp_TransverseR.Text = BlocLangue("GRPREBAR")
            etq_YRebar.Text = BlocLangue("YREBAR")
            etq_Fys.Text = "fys ="
            grp_ArmaBac.Text = BlocLangue("GRPARMABAC")
            chk_ArmaBac.Text = BlocLangue("CHKARMABAC")
            grp_DessinRebar.Text = ""
            etq_FyPRappel.Text = "fyp ="
            etq_YBac.Text = BlocLangue("YBAC")

            ' These strings are kept in fields because the validate button switches between OK and
            ' Next, and other texts are put together from them after loading.
            strOK = BlocLangue("OK")
            strNext = BlocLangue("NEXT") + " >"
            strPrev = "< " + BlocLangue("PREVIOUS")
            strCancel = BlocLangue("CANCEL")
            strStud = " " + BlocLangue("STUD")
            strDisposition = BlocLangue("DISPOSITION")
            strRib = BlocLangue("RIB")
            strRibs = BlocLangue("RIBS")
            strErreurSaisie = BlocErreur("ERREURSAISIE")

        Catch ex As Exception
            ' Failures are only reported through GestionErreursACB; the method carries on, so the
            ' button text below is still set.
            GestionErreursACB(Me.Name, "GestionLangue", "Probleme dans la lecture des champs langue")
        End Try

        ' Enu_Fenetre.Nulle means the form was opened on its own; any other value means it is a
        ' wizard step, so the validate button reads Next.
        If iComWnd = Enu_Fenetre.Nulle Then
            cmd_Valider.Text = strOK
        Else
            cmd_Valider.Text = strNext
        End If
    End Sub

    ''' <summary>
    ''' Initialisation des champs
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub InitialisationFenetre()

        '
        Me.Icon = Frm_LorlaZo.Icon
        ' The mode is captured before iComWnd is overwritten, since the reset below would erase
        ' it.
        lWizard = Not (iComWnd = Enu_Fenetre.Nulle)
        ' From here on, the form reports Annuler unless iComWnd is changed again before it closes.
        iComWnd = Enu_Fenetre.Annuler

        ' Element d'aide générale
        '
        Me.HelpProvider.HelpNamespace = FileACB.Help
        '
        '
        img_Bac.BorderStyle = BorderStyle.None
        img_Stud.BorderStyle = BorderStyle.None
        img_Rebar.BorderStyle = BorderStyle.None

        '
        ColorTxtBacDim = txt_Epaisseur.BackColor
        ' The form's background colour is stored so that read-only boxes, such as the stud and
        ' Hilti values later in this method, can be made to look like plain labels.
        ColorTxtBacBase = Me.BackColor
        etq_EpDalleDessinBac.ForeColor = Color.Blue
        etq_Somme.ForeColor = ColorStud
        '
        '
        '
        lBuild = True
        ' lBuild stays True while the controls are filled from MyDalle and is set back to False
        ' only after all values are loaded.
        lBuildZ = False
        '
        ' Densité limite pour les etats limites
        '
        If InfoACB.lExpert Then
            ' Expert mode uses a different lower limit for lightweight concrete density than
            ' normal mode.
            DensiteLegerMin = DENSITELEGERMINMODEEXPERT
        Else
            DensiteLegerMin = DENSITELEGERMINMODENORMAL
        End If
        '
        ' Mise en place des images pour la fenetre
        '
        img_Expert.Visible = InfoACB.lExpert

        '
        cmd_Precedent.Visible = lWizard
        ' This repeats the choice made in GestionLangue, now based on lWizard, because iComWnd has
        ' already been reset.
        If lWizard Then
            cmd_Valider.Text = strNext
        Else
            cmd_Valider.Text = strOK
        End If
        '
        ' Recuperation des donnees
        '
        MyDalle.TransfertFrom(tabPoutres(iPoutreEnCours).Dalle)
        lPreDalle = MyDalle.lPreDalle
        '
        '
        '
        If MyDalle.Bac.SensPorteur = cls_Bac.Enu_SensPorteur.Perpendiculaire Then
            opt_SensPerpendiculaire.Checked = True
        Else
            ' If the span direction is neither Perpendiculaire nor Longitudinal, neither option is
            ' checked by this code.
            If MyDalle.Bac.SensPorteur = cls_Bac.Enu_SensPorteur.Longitudinal Then
                opt_SensParallele.Checked = True
            End If
        End If
        '
        ' Gestion pre dalle
        '
        chk_Predalle.Checked = MyDalle.lPreDalle
        ' All four precast-layer controls follow the stored flag, so when there is no precast
        ' layer its thickness field is hidden rather than disabled.
        etq_Predalle.Visible = lPreDalle
        etq_UnitPredalle.Visible = lPreDalle
        etq_PreSlab.Visible = lPreDalle
        txt_Predalle.Visible = lPreDalle
        '
        ' Chargement de la fenetre
        '
        Select Case MyDalle.dType
            ' There is no Case Else: any other slab type leaves both type options unchecked and
            ' skips MAJ_Bac here.
            Case cls_Dalle.Enu_TypeDalle.DallePleine
                opt_DallePleine.Checked = True
                MAJ_Bac(False)
            Case cls_Dalle.Enu_TypeDalle.DalleAvecBac
                opt_DalleBac.Checked = True
                MAJ_Bac(True)
        End Select

        '
        ' Gestion des etaiements
        '
        If MyDalle.lEtaiement Then
            opt_EtaiementTotal.Checked = True
        Else
            opt_AucunEtaiement.Checked = True
        End If
        '
        ' Caracteristiques de la dalle
        '
        etq_SymbE.Text = tabUnitLongueur(indUnitDimensions)
        etq_UnitPredalle.Text = tabUnitLongueur(indUnitDimensions)
        '
        etq_Unit_b1.Text = tabUnitLongueur(indUnitDimensions)
        etq_Unit_b2.Text = tabUnitLongueur(indUnitDimensions)
        etq_Unit_h.Text = tabUnitLongueur(indUnitDimensions)
        etq_Unit_hpg.Text = tabUnitLongueur(indUnitDimensions)
        etq_Unit_e.Text = tabUnitLongueur(indUnitDimensions)

        etq_UnitFyP.Text = tabUnitPression(indUnitPression)
        '
        'Epaisseur et caracteristique béton dalle
        '
        etq_Epaisseur.Text = "E ="
        ' Thicknesses are shown through GetStringNoUnit as dimensions, without a unit suffix; the
        ' unit is shown in the neighbouring label.
        txt_Epaisseur.Text = GetStringNoUnit(MyDalle.Epaisseur, Enu_TypeVariable.Dimension)
        txt_Predalle.Text = GetStringNoUnit(MyDalle.EpPreDalle, Enu_TypeVariable.Dimension)
        chk_BetonLeger.Checked = MyDalle.Beton.lBetonLeger
        ' The class list has to be filled for the right concrete kind before the stored class is
        ' put in the combo text.
        RemplirClasseBeton(MyDalle.Beton.lBetonLeger)
        cmb_Classe.Text = MyDalle.Beton.Classe
        ' Format "0" rounds to a whole number, so a stored density of 2450.6 shows as "2451".
        txt_Densite.Text = Format(MyDalle.Beton.Densite, "0")
        txt_Retrait.Text = Format(MyDalle.Beton.Retrait, "0")
        '
        ' Mise à jour des caractéristiques de dalle
        '
        GetDataBaseBacs(ListeBac)
        cmb_Bac.Items.Clear()
        ' The combo lists the decking catalogue in the dictionary's key order, so item positions
        ' match the order of the keys.
        Dim MyKeys As Dictionary(Of String, Cls_Bac).KeyCollection = ListeBac.Keys
        For Each MyItems As String In MyKeys
            cmb_Bac.Items.Add(MyItems)
        Next
        '
        '
        If MyDalle.Bac.lBase Then opt_DataBase.Checked = True Else opt_Dimensions.Checked = True
        chk_BacPrePerce.Checked = MyDalle.Bac.lBacPreperce
        '
        '
        Dim lValidBac As Boolean = False
        If MyDalle.dType = cls_Dalle.Enu_TypeDalle.DalleAvecBac Then
            If MyDalle.Bac.lBase Then
                ' A catalogue deck is selected only if its label is still among the keys;
                ' otherwise IndiceBac is -1, meaning no catalogue entry is selected.
                If ListeBac.ContainsKey(MyDalle.Bac.Etiquette) Then
                    lValidBac = True
                    cmb_Bac.Text = MyDalle.Bac.Etiquette
                    ' Setting Text to an existing item selects it, so SelectedIndex gives that
                    ' deck's position in the list.
                    IndiceBac = cmb_Bac.SelectedIndex
                End If
            End If
            If Not lValidBac Then IndiceBac = -1
        Else
            ' For a solid slab, the deck fields get default geometry so that the deck tab has
            ' values to show; h is half the beam's slab thickness, for example 0.12 gives 0.06.
            MyDalle.Bac.b1 = 0.1
            MyDalle.Bac.b2 = 0.08
            MyDalle.Bac.h = tabPoutres(iPoutreEnCours).Dalle.Epaisseur / 2
            MyDalle.Bac.hrs = 0
            MyDalle.Bac.e = 0.2
        End If
        MAJ_Bac()
        '
        ' Chargement de la fenetre
        '
        GetDataBaseGoujons(ListeGoujon)
        GetDataBaseHilti(ListeHilti)
        '
        grp_Hilti.Top = grp_Stud.Top
        grp_DimensionsStud.Top = grp_Stud.Top

        cmb_Stud.Items.Clear()
        Dim MyKeysGoujon As Dictionary(Of String, Cls_Connecteur).KeyCollection = ListeGoujon.Keys
        For Each MyItems As String In MyKeysGoujon
            cmb_Stud.Items.Add(MyItems)
        Next
        MyKeysGoujon = ListeHilti.Keys
        For Each MyItems As String In MyKeysGoujon
            cmb_Hilti.Items.Add(MyItems)
        Next

        If MyDalle.Connecteur.Type = Cls_Connecteur.enu_TypeGoujons.GoujonSoude Then
            opt_Goujons.Checked = True
            ' A connector with an empty label is replaced by the first catalogue stud, which needs
            ' cmb_Stud to have at least one item.
            If MyDalle.Connecteur.Etiquette = "" Then
                cmb_Stud.SelectedIndex = 0
                MyDalle.Connecteur = ListeGoujon(cmb_Stud.Text)
            Else
                cmb_Stud.Text = MyDalle.Connecteur.Etiquette
            End If
            MAJ_Goujon()
            grp_DimensionsStud.Visible = True
            grp_Hilti.Visible = False
            ' The other connector combo is also set to its first item, so switching type later
            ' starts from a valid selection.
            cmb_Hilti.SelectedIndex = 0
        Else
            opt_Hilti.Checked = True
            If MyDalle.Connecteur.Etiquette = "" Then
                ' Same rule for Hilti connectors: with no label, the first catalogue entry is used
                ' in place of MyDalle.Connecteur.
                cmb_Hilti.SelectedIndex = 0
                MyDalle.Connecteur = ListeHilti(cmb_Hilti.Text)
            Else
                cmb_Hilti.Text = MyDalle.Connecteur.Etiquette
            End If
            MAJ_Hilti()
            grp_DimensionsStud.Visible = False
            grp_Hilti.Visible = True
            cmb_Stud.SelectedIndex = 0
        End If
        ' Connector properties come from the catalogue, so these boxes are made read-only and
        ' given the form's background colour, so they can't be edited.
        txt_StudH.BackColor = ColorTxtBacBase
        txt_StudPhi.BackColor = ColorTxtBacBase
        txt_StudFy.BackColor = ColorTxtBacBase
        txt_StudFu.BackColor = ColorTxtBacBase
        txt_StudH.ReadOnly = True
        txt_StudPhi.ReadOnly = True
        txt_StudFy.ReadOnly = True
        txt_StudFu.ReadOnly = True
        '
        txt_HiltiPRd2.BackColor = ColorTxtBacBase
        txt_HiltiPRd1.BackColor = ColorTxtBacBase
        txt_HiltiHt.BackColor = ColorTxtBacBase
        txt_HiltiHt.ReadOnly = True
        txt_HiltiPRd1.ReadOnly = True
        txt_HiltiPRd2.ReadOnly = True
        '
        etq_UnitHiltiHt.Text = tabUnitLongueur(indUnitDimensions)
        etq_UnitHiltiPRd1.Text = tabUnitForces(indUnitForces)
        etq_UnitHiltiPRd2.Text = tabUnitForces(indUnitForces)
        '
        ' Mise en place des zones
        '
        PrepareGrilleZone()
        '
        ' Affichage des zones
        '
        AfficherZones()
        '
        ' Mise en place des armatures
        '
        etq_UnitFyS.Text = "MPa"
        etq_UnitFyPRappel.Text = "MPa"
        txt_FyS.Text = GetStringNoUnit(MyDalle.RebarFy, Enu_TypeVariable.Pression)
        txt_FyPRappel.Text = GetStringNoUnit(MyDalle.Bac.fy, Enu_TypeVariable.Pression)
        ' The checkbox reflects whether the deck is continuous over the supports, and
        ' MAJ_OrientationBac is called right after so the transverse-reinforcement tab matches it.
        chk_ArmaBac.Checked = MyDalle.Bac.lBacContinuSurApp
        MAJ_OrientationBac()
        '
        '
        '
        txt_FyPRappel.ReadOnly = True
        txt_FyPRappel.BackColor = ColorTxtBacBase
        '
        lBuild = False
        '
        ' Mise en place des gestion de enter pour chaque textbox
        '
        AddHandler txt_Epaisseur.Enter, AddressOf GestionEnterTextBox
        AddHandler txt_Epaisseur.Leave, AddressOf GestionExitTextBox
        AddHandler txt_Predalle.Enter, AddressOf GestionEnterTextBox
        AddHandler txt_Predalle.Leave, AddressOf GestionExitTextBox
        AddHandler txt_Densite.Enter, AddressOf GestionEnterTextBox
        AddHandler txt_Densite.Leave, AddressOf GestionExitTextBox
        AddHandler txt_Retrait.Enter, AddressOf GestionEnterTextBox
        AddHandler txt_Retrait.Leave, AddressOf GestionExitTextBox

        AddHandler txt_e.Enter, AddressOf GestionEnterTextBox
        AddHandler txt_e.Leave, AddressOf GestionExitTextBox
        AddHandler txt_b2.Enter, AddressOf GestionEnterTextBox
        AddHandler txt_b2.Leave, AddressOf GestionExitTextBox
        AddHandler txt_b1.Enter, AddressOf GestionEnterTextBox
        AddHandler txt_b1.Leave, AddressOf GestionExitTextBox
        AddHandler txt_h.Enter, AddressOf GestionEnterTextBox
        AddHandler txt_h.Leave, AddressOf GestionExitTextBox
        '
        TabControl1.SelectedIndex = LastIndexWindow.Dalle
    End Sub

    ''' <summary>
    ''' Remplir la liste des classes de bétons
    ''' </summary>
    ''' <param name="lBetonLeger"></param>
    ''' <remarks></remarks>
    Private Sub RemplirClasseBeton(ByVal lBetonLeger As Boolean)
        Dim i As Integer
        ' The list is cleared first, so switching between normal and lightweight concrete never
        ' leaves entries from both lists.
        cmb_Classe.Items.Clear()
        If lBetonLeger Then
            ' Both branches use the length of ListeClasse as the item count.
            For i = 0 To Cls_Beton.ListeClasse.Length - 1
                cmb_Classe.Items.Add(Cls_Beton.ListeLeger(i))
            Next i
        Else
            For i = 0 To Cls_Beton.ListeClasse.Length - 1
                cmb_Classe.Items.Add(Cls_Beton.ListeClasse(i))
            Next i
        End If
    End Sub
    ''' <summary>
    ''' Initialisation des composants
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub PreparationErrorProviders()
        ' Each call links one text box to its own ErrorProvider, all with the same False flag.
        PrepareErreurTextBox(Err_EpDalle, txt_Epaisseur, False)
        PrepareErreurTextBox(err_EpPredalle, txt_Predalle, False)
        PrepareErreurTextBox(Err_BacH, txt_h, False)
        PrepareErreurTextBox(Err_BacHpg, txt_hpg, False)
        PrepareErreurTextBox(Err_BacB1, txt_b1, False)
        PrepareErreurTextBox(Err_BacB2, txt_b2, False)
        PrepareErreurTextBox(Err_BacE, txt_e, False)
        PrepareErreurTextBox(Err_DensiteBeton, txt_Densite, False)
        PrepareErreurTextBox(Err_RetraitBeton, txt_Retrait, False)
        PrepareErreurTextBox(Err_FyS, txt_FyS, False)
        PrepareErreurTextBox(Err_FyP, txt_FyP, False)
    End Sub
#End Region


End Class
