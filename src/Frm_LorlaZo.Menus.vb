Imports System.Math
Partial Public Class Frm_LorlaZo
    Inherits System.Windows.Forms.Form

#Region "Déclarations inter fenêtres"

#End Region

#Region "MENU FICHIER"

    ''' <summary>
    ''' Writes beam Indice to a path chosen in the save dialog, records that path as a recent file,
    ''' and makes its folder the next working directory, so the next open or save dialog starts
    ''' where the user last saved.
    ''' </summary>
    Private Sub EnregistrerSous(ByVal Indice As Integer)

        SaveFileDialogMain.InitialDirectory = RepACB.WorkData
        SaveFileDialogMain.Filter = "Files *.acb|*.acb"
        SaveFileDialogMain.FileName = DefaultFileName(tabPoutres(Indice))
        Dim result As DialogResult = SaveFileDialogMain.ShowDialog()

        ' Nothing is written unless the dialog returns OK with a non-empty name; closing or
        ' cancelling the dialog leaves the beam and the recent list unchanged.
        If Not SaveFileDialogMain.FileName = "" And result = DialogResult.OK Then
            'sauvegarde de la poutre avec éventuellement changement de chemin
            tabPoutres(Indice).SaveBeamInFile(SaveFileDialogMain.FileName)

            ' garde une trace du fichier enregistré
            MemoriserNouveauFichier(SaveFileDialogMain.FileName)
            ' Repertoire keeps the folder of the saved path, so later dialogs open there.
            RepACB.WorkData = Repertoire(SaveFileDialogMain.FileName)
            MAJ_TitreFenetre(tabPoutres(iPoutreEnCours).FileName)
        End If
    End Sub 'EnregistrerSous

    ''' <summary>
    ''' Adds the path to the recent list, saves the whole list to disk, then rebuilds the File menu
    ''' entries from it; saving first means the menu always shows what is on disk.
    ''' </summary>
    Private Sub MemoriserNouveauFichier(ByVal FileName As String)
        Me.ROFOpenFile.AddFile(FileName)
        Me.ROFOpenFile.StockeInBinFile(FileACB.MemFile)
        AffichageMenuFichiersOuverts()
    End Sub ' MemoriserNouveauFichier

    ''' <summary>
    ''' Imports a .clb file through ChargerPoutre with lImport True, so the imported file is not
    ''' added to the recent list.
    ''' </summary>
    Private Sub MenuFileImportFileACB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuFileImportFileACB.Click
        OpenFileDialogMain.InitialDirectory = RepACB.WorkData
        OpenFileDialogMain.Filter = "Files (*.clb)|*.clb"
        OpenFileDialogMain.FileName = ""
        Dim result As DialogResult = OpenFileDialogMain.ShowDialog()
        If Not OpenFileDialogMain.FileName = "" And result = DialogResult.OK Then
            ' The second argument selects ImportBeamCLB rather than ReadBeamInFile inside
            ' ChargerPoutre.
            ChargerPoutre(OpenFileDialogMain.FileName, True) '2eme variable pour indiquer si c'est un import
        End If

    End Sub ' Importer impression ACB

    ''' <summary>
    ''' Shared by the File menu item and the toolbar Open button; loading goes through ChargerPoutre
    ''' with lImport False, so the file also joins the recent list.
    ''' </summary>
    Private Sub MenuFileOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuFileOpen.Click, Btn_Open.Click
        OpenFileDialogMain.InitialDirectory = RepACB.WorkData
        OpenFileDialogMain.Filter = "Files (*.acb)|*.acb"
        OpenFileDialogMain.FileName = ""
        OpenFileDialogMain.ShowDialog()

        If Not OpenFileDialogMain.FileName = "" Then
            ChargerPoutre(OpenFileDialogMain.FileName, False) '2eme variable pour indiquer si c'est un import
        End If
    End Sub ' Ouvrir fichier ACB

    ''' <summary>
    ''' Click handler for the recent-file menu items; it has no Handles clause, so it runs only for
    ''' items it is attached to at run time.
    ''' </summary>
    Private Sub OuvertureFichierMemorise(ByVal sender As Object, ByVal e As EventArgs)
        Dim NumeroFichier As Integer
        Dim laliste As List(Of String)
        Dim CheminFichier As String

        ' The menu text starts with a one- or two-digit number padded to two characters; for "3
        ' C:\x.acb" Substring gives "3 ", Trim gives "3", and the path is read from index 2; for
        ' "12 D:\y.acb" it reads index 11.
        NumeroFichier = CInt(sender.text().ToString.Substring(0, 2).Trim) ' Dans le menu on a inclus le numero du chemin(2chiffres)+' '+chemin
        laliste = Me.ROFOpenFile.MaListe.NomFichier
        CheminFichier = laliste.Item(NumeroFichier - 1)
        ' A file that no longer exists is reported and dropped from the list, the list is saved
        ' again and the menu rebuilt, so the stale entry does not come back at the next start.
        If My.Computer.FileSystem.FileExists(CheminFichier) Then
            ChargerPoutre(CheminFichier, False)
        Else
            UserWarning(RemplaceDollar(BlocMessage.Item("ERRFILENOEXIST"), CheminFichier))
            Me.ROFOpenFile.MaListe.NomFichier.Remove(CheminFichier)
            Me.ROFOpenFile.StockeInBinFile(FileACB.MemFile)
            AffichageMenuFichiersOuverts()
        End If
    End Sub 'OuvertureFichierMemorise

    ''' <summary>
    ''' Loads or imports a file into the current beam slot, opening a new beam and tab first when
    ''' the current beam already holds a definition, then refreshes the loads, the working folder,
    ''' the recent list, the tab text, the toolbar and the drawing.
    ''' </summary>
    Private Sub ChargerPoutre(ByVal FileName As String, ByVal lImport As Boolean)

        Dim lNewBeam As Boolean = False ' pour savoir si on doit rajouter un onglet

        ' A beam still marked NouvellePoutre is reused for the file; only a defined beam causes a
        ' new Cls_Beam to be appended and made current.
        If Not tabPoutres(iPoutreEnCours).NouvellePoutre Then 'Si la poutre en cours a déjà été définie, ont ajoute un onglet
            tabPoutres.Add(New Cls_Beam("Creo"))
            iPoutreEnCours = tabPoutres.Count - 1
            lNewBeam = True

        End If

        ' The tab page, tabPoutres and iZoomP are kept in step by index, so each new beam also
        ' gets its own tab and a zoom entry starting at 0.
        If lNewBeam Then
            TabControl1.TabPages.Add(New TabPage(tabPoutres.Item(iPoutreEnCours).BeamID))
            TabControl1.SelectTab(TabControl1.TabPages.Count - 1)
            iPoutreEnCours = tabPoutres.Count - 1
            Me.iZoomP.Add(0)
        End If


        ' le chargement est fait ici pour avoir les informations nécessaires 

        Dim lError As Boolean
        ' lError is passed by reference and is True when reading or importing succeeded.
        If lImport Then
            ImportBeamCLB(tabPoutres(iPoutreEnCours), FileName, lError)
        Else
            tabPoutres.Item(iPoutreEnCours).ReadBeamInFile(FileName, lError)
        End If

        If Not lError Then
            If lNewBeam Then
                tabPoutres.Remove(tabPoutres.Item(iPoutreEnCours))

                TabControl1.TabPages(TabControl1.TabPages.Count - 1).Text = "XXXXXXXX" ' mis pour ne pas avoir d'erreur pendant le debug

                TabControl1.TabPages.RemoveAt(TabControl1.TabPages.Count - 1)
                iPoutreEnCours = tabPoutres.Count - 1
                Me.iZoomP.RemoveAt(tabPoutres.Count)
            End If
            Exit Sub
        End If

        ' Loads are analysed again after every load, and the internal-force flag is cleared so the
        ' internal forces of the new data are computed afresh before they are used.
        tabPoutres.Item(iPoutreEnCours).AnalyseChargements()
        ' on remet d'ailleurs la valeur a false 
        tabPoutres.Item(iPoutreEnCours).lMNVInternes = False ' on met les efforts internes non calculés
        ' The folder of the opened file becomes the working directory for the next dialog.
        RepACB.WorkData = Repertoire(FileName)

        If Not lImport Then
            MemoriserNouveauFichier(FileName)
        End If
        ' The selected tab takes the BeamID of the loaded beam, which may differ from the
        ' placeholder name given when the tab was created.
        TabControl1.SelectedTab.Text = tabPoutres.Item(iPoutreEnCours).BeamID

        ' The toolbar depends on the type and cutting kind of the current beam, so it must be
        ' rebuilt after iPoutreEnCours points at the loaded beam.
        MAJ_BarreOutils()
        MAJ_MenuContextuelOnglets()

        img_Main.Invalidate()
        MAJ_TitreFenetre(tabPoutres.Item(iPoutreEnCours).FileName)
    End Sub

    ''' <summary>
    ''' iComWnd is set before the dialog opens, so the shared reductions window knows it is editing
    ''' imposed reductions by default and not those of one beam.
    ''' </summary>
    Private Sub MenuOptionsReductions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuOptionsReductions.Click
        iComWnd = Enu_Fenetre.ReductionsImposees
        Frm_Reductions.ShowDialog()
        ' Disposing the default form instance means the next access through its name builds a new
        ' window, so each opening starts from fresh controls.
        Frm_Reductions.Dispose()
    End Sub ' Options Reductions

    ''' <summary>
    ''' Steel-standard defaults mode; the same form is also opened from the toolbar with iComWnd
    ''' left at Nulle.
    ''' </summary>
    Private Sub MenuOutilNorme_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuOutilsNorme.Click
        iComWnd = Enu_Fenetre.NormeAcierDefaut
        Frm_OptionNormeAcier.ShowDialog()
        Frm_OptionNormeAcier.Dispose()
    End Sub 'Option Norme Acier

    ''' <summary>
    ''' Default partial factors mode; the toolbar opens Frm_GammaFactors for the current beam with
    ''' iComWnd at Nulle.
    ''' </summary>
    Private Sub MenuOutilsGamma_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuOutilsGamma.Click
        iComWnd = Enu_Fenetre.CoefficientsPartielsParDefaut
        Frm_GammaFactors.ShowDialog()
        Frm_GammaFactors.Dispose()
    End Sub 'Gamma Factors

    Private Sub ParametresDecoupeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuOutilsParametresDecoupe.Click
        Frm_OptionDecoupeParametres.ShowDialog()
        Frm_OptionDecoupeParametres.Dispose()
    End Sub 'Parametres de Decoupe

    Private Sub MenuOutilsLimitations_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuOutilsLimitations.Click
        Frm_OptionLimites.ShowDialog()
        Frm_OptionLimites.Dispose()
    End Sub ' Limites d'ouvertures et de profondeur des grilles

    Private Sub MenuOptionsCalculFeu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuOptionsCalculFeu.Click
        Frm_OptionsIncendie.ShowDialog()
        Frm_OptionsIncendie.Dispose()
    End Sub 'Fire

    Private Sub MenuOptionsLimitationsPhysiquesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuOptionsLimitationsPhysiques.Click
        Frm_OptionsLimitesPhysiques.ShowDialog()
        Frm_OptionsLimitesPhysiques.Dispose()
    End Sub 'Physical Limitations

    Private Sub MenuOptionsDataBases_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuOptionsDataBases.Click
        Frm_OptionsDataBases.ShowDialog()
        Frm_OptionsDataBases.Dispose()
    End Sub 'databases

    ''' <summary>
    ''' Me.Tag is cleared before the configuration window opens; a non-empty Tag afterwards is read
    ''' as a language change and triggers the relabelling.
    ''' </summary>
    Private Sub ConfigurationToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuOutilsOptions.Click
        Me.Tag = "" 'pour mémoriser un changement de langue
        iComWnd = Enu_Fenetre.Nulle
        Frm_Configuration.ShowDialog()
        Frm_Configuration.Dispose()

        If Me.Tag IsNot "" Then ' il y a eu changement de langue
            MAJChangementLangue()
        End If
        ' Redraws the beam and applies the expert-mode state after any configuration change,
        ' whether or not the language changed.
        img_Main.Invalidate()
        MAJ_Expert()
    End Sub ' Configuration

    Private Sub MenuSoftConfiguration_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuSoftConfiguration.Click
        GestionConfigurationLogiciel()
    End Sub 'GestionConfigurationLogiciel

    Private Sub MenuSoftOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuSoftOptions.Click
        Frm_OptionsCAL.ShowDialog()
        Frm_OptionsCAL.Dispose()
    End Sub 'Options

    ''' <summary>
    ''' Order matters: the language file name is read first, then the texts and messages are
    ''' reloaded, and only then are the tab menu and the open beams relabelled with the new texts.
    ''' </summary>
    Private Sub MAJChangementLangue()
        FileACB.Langue = GetFileLNGNameConfig()
        GestionLangue()
        InitialiseMessagesLangue()
        MAJ_MenuContextuelOnglets()
        MAJLanguesPoutresEnCours()
    End Sub 'MAJChangementLangue

    ''' <summary>
    ''' False sets Me.Tag to "N", which opens the type window in new-beam mode.
    ''' </summary>
    Private Sub FileNewMenu_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuFileNew.Click
        GestionAppelFenetreType(False)
    End Sub ' Appel nouvelle poutre


#End Region

#Region "MENU AIDE"

    Private Sub AProposDeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuAbout.Click
        Frm_About.ShowDialog()
        Frm_About.Dispose()
    End Sub 'A Propos Deja Fait

    Private Sub MenuFileExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuFileExit.Click
        End
    End Sub 'Quit

    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_PriroNor.Click
        Frm_About.ShowDialog()
        Frm_About.Dispose()

    End Sub ' Gestion appel Menu A propos de l'éditeur

    ''' <summary>
    ''' One handler for the four database editors; it picks the form by comparing the late-bound
    ''' name of the sender with each menu item name.
    ''' </summary>
    Private Sub GestionClickMenuEdition(ByVal sender As Object, ByVal e As EventArgs) Handles MenuEditerBaseProfiles.Click, MenuEditerBaseBacs.Click, MenuEditerBaseGoujons.Click, MenuEditerBaseHILTI.Click
        Select Case sender.name
            Case MenuEditerBaseGoujons.Name
                Frm_EditGoujons.ShowDialog()
                Frm_EditGoujons.Dispose()
            Case MenuEditerBaseBacs.Name
                Frm_EditBacAcier.ShowDialog()
                Frm_EditBacAcier.Dispose()
            Case MenuEditerBaseHILTI.Name
                Frm_EditHilti.ShowDialog()
                Frm_EditHilti.Dispose()
            Case MenuEditerBaseProfiles.Name
                Frm_Catalogue.ShowDialog()
                Frm_Catalogue.Dispose()
        End Select
    End Sub ' Gestion appel Menu Edition <-> Editer

    ''' <summary>
    ''' Opens the help file named in FileACB.Help, with this window as its parent.
    ''' </summary>
    Private Sub MenuHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuHelp.Click
        Help.ShowHelp(Me, FileACB.Help)
    End Sub ' Aide

#End Region

#Region "BARRE DE MENU PRINCIPALE"
    ''' <summary>
    ''' Called at the start of a toolbar click to find the button being pressed; its name is
    ''' returned through the ByRef argument and it alone is checked. If no button reports Pressed,
    ''' Btn_Pressed keeps its incoming value, which is "" when called from GestionClickBarreOutils.
    ''' </summary>
    Public Sub MAJ_CheckMainToolBar(ByRef Btn_Pressed As String)
        Dim Rep As ToolStripItem
        For Each Rep In ToolsMain.Items()
            ' Only ToolStripButton items are checked or unchecked; separators and other items are
            ' skipped.
            If TypeOf Rep Is ToolStripButton Then
                If Rep.Pressed Then
                    Btn_Pressed = Rep.Name
                    DirectCast(Rep, ToolStripButton).Checked = True
                Else
                    DirectCast(Rep, ToolStripButton).Checked = False
                End If
            End If
        Next
    End Sub ' On Check le bouton pressé et on décheck les autres

    ''' <summary>
    ''' Clears the checked state of every toolbar button and leaves other item kinds alone.
    ''' </summary>
    Public Sub UncheckAllButtons()
        Dim Rep As ToolStripItem
        For Each Rep In ToolsMain.Items
            If TypeOf Rep Is ToolStripButton Then
                DirectCast(Rep, ToolStripButton).Checked = False
            End If
        Next
    End Sub

    ''' <summary>
    ''' Opens the beam-type window in modify mode (Tag "T") or new mode (Tag "N"), then brings the
    ''' tabs in line with the beam list.
    ''' </summary>
    Private Sub GestionAppelFenetreType(ByVal lModify As Boolean)
        If lModify Then
            Me.Tag = "T"
        Else
            Me.Tag = "N"
        End If

        AfficheSousFenetre(Frm_TypePoutre)
        If Not iComWnd = Enu_Fenetre.Annuler Then
            ' The type window may have added a beam, giving more beams than tabs, so a tab is
            ' added; if the list shrank, giving more tabs than beams, the last tab is removed and
            ' the current beam reselected.
            If TabControl1.TabCount < tabPoutres.Count Then 'si le nouveau type est pas une fenetre existante
                TabControl1.TabPages.Add(New TabPage(tabPoutres.Item(iPoutreEnCours).BeamID))
                TabControl1.SelectTab(TabControl1.TabPages.Count - 1)
            ElseIf TabControl1.TabCount > tabPoutres.Count Then 'si on modifie un type de poutre existant
                TabControl1.TabPages.RemoveAt(TabControl1.TabCount - 1)
                TabControl1.SelectTab(iPoutreEnCours)

            End If
            MAJ_BarreOutils()
            img_Main.Invalidate()
        End If

        ' Any result other than Nulle, Annuler included, passes control to GestionWizard.
        If Not iComWnd = Enu_Fenetre.Nulle Then ' si nouvelle poutre on continue le wizard
            GestionWizard()
        End If
    End Sub 'GestionAppelFenetreType

    ''' <summary>
    ''' Curved beams with equal flanges may be cut only when their radius is at least the minimum
    ''' radius; for RayCourbe 20 and RayMini 25 this returns False and the click shows a warning
    ''' instead of the cutting window. Every other type is always allowed.
    ''' </summary>
    Private Function AutoriseDecoupePoutreCourbe(ByVal MyBeam As Cls_Beam) As Boolean
        If MyBeam.Type = Cls_Beam.Enu_TypeBeam.PoutreCourbe Then
            Return (MyBeam.RayCourbe >= MyBeam.RayMini) ' autorise a condition que le rayon courbe soit superieur ou egal au ray mini
        Else
            Return True
        End If
    End Function

    Private Sub GestionClickBarreOutils(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStrip_DecoupeLWO.Click, ToolStrip_Implantation.Click, btn_Decoupe.Click, btn_GammaFacteurs.Click, _
    ToolStrip_Calcul.Click, ToolStrip_NoteDeCalcul.Click, ToolStrip_Options.Click, ToolStrip_Config.Click, ToolStrip_Combinaisons.Click, ToolStrip_Maintiens.Click, ToolStrip_Ouvertures.Click, _
    ToolStrip_OOblongue.Click, ToolStrip_Dalle.Click, ToolStrip_Geometrie.Click, ToolStrip_Chargement.Click, ToolStrip_Section.Click, ToolStrip_Nouveau.Click, ToolStrip_References.Click, ToolStrip_RaidissageLWONEW.Click, ToolStrip_Fleches.Click, ToolStrip_Hivoss.Click, Btn_NormeAcier.Click


        ' Resetting iComWnd to Nulle before each window opens keeps a value left by an earlier
        ' window from being taken as this window's result; a window that ends with Annuler skips
        ' the tab refresh below.
        Dim BoutonEnfonce As String = ""
        MAJ_CheckMainToolBar(BoutonEnfonce)
        iComWnd = Enu_Fenetre.Nulle
        Dim StrWarn As String

        Select Case BoutonEnfonce
            Case ToolStrip_Nouveau.Name
                GestionAppelFenetreType(True)
                MAJ_MenuContextuelOnglets()
            Case ToolStrip_References.Name
                AfficheSousFenetre(Frm_Identification)
                If Not iComWnd = Enu_Fenetre.Annuler Then
                    TabControl1.SelectedTab.Text = tabPoutres.Item(iPoutreEnCours).BeamID
                    MAJ_MenuContextuelOnglets()
                End If
            Case ToolStrip_Implantation.Name
                AfficheSousFenetre(Frm_Implantation)
                If Not iComWnd = Enu_Fenetre.Annuler Then
                    MAJ_OngletEnCours()
                End If

            ' Which section window opens depends on OptionsDataBase.lNewBase, so each database
            ' layout gets its own selection form.
            Case ToolStrip_Section.Name
                If OptionsDataBase.lNewBase Then ' Nouvelle base
                    AfficheSousFenetre(Frm_SectionsNewBase)
                Else
                    AfficheSousFenetre(Frm_SectionsNew)
                End If

                If Not iComWnd = Enu_Fenetre.Annuler Then
                    MAJ_OngletEnCours()
                End If

            Case ToolStrip_Geometrie.Name
                AfficheSousFenetre(Frm_DecoupeSmartBeam)
                If Not iComWnd = Enu_Fenetre.Annuler Then
                    MAJ_OngletEnCours()
                End If

            Case ToolStrip_DecoupeLWO.Name
                ' Formulaire de decoupe pour les poutres aux grilles dual span
                AfficheSousFenetre(Frm_DecoupeLWO)
                If Not iComWnd = Enu_Fenetre.Annuler Then
                    MAJ_OngletEnCours()
                End If

            ' The cutting window depends on the beam type: variable-height beams get their own
            ' form, curved beams must first pass AutoriseDecoupePoutreCourbe, and all other types
            ' use the constant-height form.
            Case btn_Decoupe.Name 'ToolStrip_Decoupe
                ' poutre à hauteur constante ou variable 
                Select Case tabPoutres(iPoutreEnCours).Type
                    Case Cls_Beam.Enu_TypeBeam.HauteurVariableMonoPente, Cls_Beam.Enu_TypeBeam.HauteurVariableBiPente
                        AfficheSousFenetre(Frm_DecoupeHVariable)
                        If Not iComWnd = Enu_Fenetre.Annuler Then
                            MAJ_OngletEnCours()
                        End If
                    Case Cls_Beam.Enu_TypeBeam.PoutreCourbe
                        If AutoriseDecoupePoutreCourbe(tabPoutres(iPoutreEnCours)) Then
                            AfficheSousFenetre(Frm_DecoupeHConstante)
                            If Not iComWnd = Enu_Fenetre.Annuler Then
                                MAJ_OngletEnCours()
                            End If
                        Else
                            ' strNoCutting holds two dollar placeholders, filled in order with the
                            ' actual radius and then the minimum radius, each formatted as a
                            ' length.
                            StrWarn = RemplaceDollar(strNoCutting, GetStringInUnit(tabPoutres(iPoutreEnCours).RayCourbe, Enu_TypeVariable.Longueur, 4, 3, True))
                            StrWarn = RemplaceDollar(StrWarn, GetStringInUnit(tabPoutres(iPoutreEnCours).RayMini, Enu_TypeVariable.Longueur, 4, 3, True))
                            StrWarn = StrWarn + vbCr + strChangeParametres
                            UserWarning(StrWarn)
                            ' Exit Select leaves only the inner Select on the beam type; the
                            ' method then goes on to uncheck the button and redraw.
                            Exit Select
                        End If
                    Case Else
                        AfficheSousFenetre(Frm_DecoupeHConstante)
                        If Not iComWnd = Enu_Fenetre.Annuler Then
                            MAJ_OngletEnCours()
                        End If

                End Select

            Case ToolStrip_Dalle.Name
                AfficheSousFenetre(Frm_Dalle)
                If Not iComWnd = Enu_Fenetre.Annuler Then
                    MAJ_OngletEnCours()
                End If

            Case ToolStrip_Maintiens.Name
                AfficheSousFenetre(Frm_MaintienLateral)
                If Not iComWnd = Enu_Fenetre.Annuler Then
                    MAJ_OngletEnCours()
                End If

            Case ToolStrip_RaidissageLWONEW.Name
                AfficheSousFenetre(Frm_EtatOuverturesLWO_NEW)
                If Not iComWnd = Enu_Fenetre.Annuler Then
                    MAJ_OngletEnCours()
                End If

            Case ToolStrip_Ouvertures.Name
                AfficheSousFenetre(Frm_EtatCellules)
                If Not iComWnd = Enu_Fenetre.Annuler Then
                    MAJ_OngletEnCours()
                End If

            Case ToolStrip_OOblongue.Name
                AfficheSousFenetre(Frm_OuverturesOblongues)
                If Not iComWnd = Enu_Fenetre.Annuler Then
                    MAJ_OngletEnCours()
                End If

            Case ToolStrip_Chargement.Name
                AfficheSousFenetre(Frm_Charges)
                If Not iComWnd = Enu_Fenetre.Annuler Then
                    MAJ_OngletEnCours()
                End If

            Case btn_GammaFacteurs.Name 'ToolStrip_GammaFacteur
                AfficheSousFenetre(Frm_GammaFactors)
                If Not iComWnd = Enu_Fenetre.Annuler Then
                    MAJ_OngletEnCours()
                End If

            Case ToolStrip_Combinaisons.Name
                AfficheSousFenetre(Frm_Combinaisons)
                If Not iComWnd = Enu_Fenetre.Annuler Then
                    MAJ_OngletEnCours()
                End If

            Case ToolStrip_Hivoss.Name
                ' formulaire pour le calcul du voss 
                AfficheSousFenetre(Frm_ParametresHiVoss)
                If Not iComWnd = Enu_Fenetre.Annuler Then
                    MAJ_OngletEnCours()
                End If

            Case Btn_NormeAcier.Name
                ' Norme acier
                AfficheSousFenetre(Frm_OptionNormeAcier)
                If Not iComWnd = Enu_Fenetre.Annuler Then
                    MAJ_OngletEnCours()
                End If

            Case ToolStrip_Calcul.Name
                ' Calcul
                Calcul(tabPoutres(iPoutreEnCours))

            ' The report is built after a fresh calculation so it reflects the current data; its
            ' window is disposed afterwards so the next report starts from a new form.
            Case ToolStrip_NoteDeCalcul.Name
                ' Note de calcul
                VerificationExportPDF()
                Calcul(tabPoutres(iPoutreEnCours))
                AAA_EditionNOTEdeCALCUL(True)
                Frm_NoteCalcul.Dispose()

            ' After the software configuration the toolbar is rebuilt, since expert mode and
            ' options decide which buttons show.
            Case ToolStrip_Config.Name
                GestionConfigurationLogiciel()
                If Not iComWnd = Enu_Fenetre.Annuler Then
                    MAJ_BarreOutils()
                End If

            Case ToolStrip_Options.Name
                AfficheSousFenetre(Frm_OptionsCAL)

            Case ToolStrip_Fleches.Name
                AfficheSousFenetre(Frm_ResultatFleche)

        End Select

        ' Late-bound on sender; unchecking the clicked button keeps the toolbar from showing a
        ' step as still active once its window is closed.
        sender.checked = False
        img_Main.Invalidate()
    End Sub ' On Conserve le bouton pressé et on décheck les autres

    ''' <summary>
    ''' Same pattern as the configuration menu: an empty Tag before the window opens, and a
    ''' non-empty Tag after it, triggers the language update.
    ''' </summary>
    Private Sub GestionConfigurationLogiciel()
        Me.Tag = "" 'pour mémoriser un changement de langue
        iComWnd = Enu_Fenetre.Nulle
        AfficheSousFenetre(Frm_ConfigNEW)
        If Me.Tag <> "" Then ' il y a eu changement de langue
            MAJChangementLangue()
        End If
        img_Main.Invalidate()
        MAJ_Expert()
    End Sub 'GestionConfigurationLogiciel

    ''' <summary>
    ''' Rebuilds the visibility of the beam-dependent buttons from the type and cutting kind of the
    ''' current beam; it must run whenever the current beam or its type changes.
    ''' </summary>
    Private Sub MAJ_BarreOutils()
        ' Dalle ?
        Select Case tabPoutres(iPoutreEnCours).Type
            ' The slab button shows only for composite beams (cellular and LWO).
            Case Cls_Beam.Enu_TypeBeam.PoutreMixte, Cls_Beam.Enu_TypeBeam.LWOMixte
                ToolStrip_Dalle.Visible = True
            Case Else
                ToolStrip_Dalle.Visible = False
        End Select

        'Definition de la barre d'outil de Decoupe(SmartBeam / Porteur ACB)
        Select Case tabPoutres(iPoutreEnCours).Decoupe
            ' Each cutting kind shows its own geometry or cutting button and hides the others; a
            ' Decoupe value outside these three leaves those buttons as they were.
            Case Cls_Beam.Enu_TypeDecoupe.PoutrelleACB
                'article uniquement dispo en ACB (toujours visible pour les Nouvelles bases, selon OOF pour la base Garledor
                ToolStrip_Geometrie.Visible = False
                btn_Decoupe.Visible = True
                ToolStrip_DecoupeLWO.Visible = False
                ToolStrip_RaidissageLWONEW.Visible = False
                ToolStrip_Fleches.Visible = False
            Case Cls_Beam.Enu_TypeDecoupe.SmartBeam
                'article uniquement dispo en SmartBeam
                ToolStrip_Geometrie.Visible = True
                btn_Decoupe.Visible = False
                ToolStrip_DecoupeLWO.Visible = False
                ToolStrip_RaidissageLWONEW.Visible = False
                ToolStrip_Fleches.Visible = False
            Case Cls_Beam.Enu_TypeDecoupe.IsolatedWebOpening
                'article uniquement dispo pour les poutres a ouvertures isolées
                ToolStrip_Geometrie.Visible = False
                btn_Decoupe.Visible = False

                ToolStrip_DecoupeLWO.Visible = True
                ToolStrip_RaidissageLWONEW.Visible = True
                ToolStrip_Fleches.Visible = True
                ' For isolated web openings the deflection button ends up visible only for
                ' steel and composite LWO beams.
                ToolStrip_Fleches.Visible = (tabPoutres(iPoutreEnCours).Type = Cls_Beam.Enu_TypeBeam.LWOAcier Or tabPoutres(iPoutreEnCours).Type = Cls_Beam.Enu_TypeBeam.LWOMixte)
        End Select


        'faut il afficher les ouvertures : OUI si on n'est pas en LWONEW
        ToolStrip_Ouvertures.Visible = Not (tabPoutres(iPoutreEnCours).Decoupe = Cls_Beam.Enu_TypeDecoupe.IsolatedWebOpening)

        'caclul Hivoss dispo
        Dim lHiVossDispo As Boolean = InfoACB.lExpert Or (Not InfoACB.lExpert And OptionsLogiciel.lHiVossDispo)
        ' lHiVossDispo is True in expert mode, or otherwise when OptionsLogiciel.lHiVossDispo is
        ' set; the button still shows only for straight steel and composite beams, cellular or
        ' LWO.
        Select Case tabPoutres(iPoutreEnCours).Type
            Case Cls_Beam.Enu_TypeBeam.HauteurConstante, Cls_Beam.Enu_TypeBeam.PoutreMixte, Cls_Beam.Enu_TypeBeam.LWOAcier, Cls_Beam.Enu_TypeBeam.LWOMixte
                ToolStrip_Hivoss.Visible = lHiVossDispo
            Case Else
                ToolStrip_Hivoss.Visible = False
        End Select
    End Sub ' Gestion Affichage BarreOutils

#End Region

#Region "Variable Communes"

#End Region

End Class
