''' <summary>
''' Shows eleven dimensionless limits held as shared LocalLWO_ fields on Frm_OptionsCAL and writes
''' each valid edit straight back to its field as the user types. Load takes the label texts from
''' the language block keyed by BALISE, then fills the boxes and shows or hides the expert controls.
''' Every box feeds one TextChanged handler, which validates against 0 to 3 and stores the parsed
''' number. The lBuild flag must be True whenever code fills the boxes, as during load and reset, so
''' those fills skip validation and storing.
''' </summary>
Public Class Frm_OptionsCAL_ScopeLWO2
    ''' <summary>
    ''' While True, GestionTextChanged returns at once, so text set by code is neither validated nor
    ''' stored back.
    ''' </summary>
    Dim lBuild As Boolean
    ''' <summary>
    ''' Key that selects this page's texts in Frm_OptionsCAL.BlocLangues.
    ''' </summary>
    Const BALISE As String = "OPTCALSCOPELWO"
    Private Sub Frm_OptionsCAL_Cutting_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Raised before any box is filled, so the TextChanged events fired by AfficherValeurs are
        ' ignored.
        lBuild = True

        GestionLangue(Frm_OptionsCAL.BlocLangues(BALISE))

        InitialiseFenetre()


        lBuild = False

    End Sub
    Private Sub InitialiseFenetre()

        ' Frm_OptionsCAL places Panel1, which holds every control of this page.
        Frm_OptionsCAL.PositionnePanelFille(Me.Panel1)


        ' Only users with InfoACB.lExpert see the expert icon and the reset button.
        img_Expert.Visible = InfoACB.lExpert
        img_Expert.BringToFront()
        cmd_RetablirDefaut.Visible = InfoACB.lExpert

        AfficherValeurs()

        ' For non-experts only this one box gets the fixed-value background colour; the other
        ' boxes keep their normal colour.
        If InfoACB.lExpert = False Then txt_SpacingCloselyCSteel.BackColor = ColorFixe.Couleur

    End Sub
    ''' <summary>
    ''' Formats each shared value as unitless text; called at load and again after a reset.
    ''' </summary>
    Private Sub AfficherValeurs()
        txt_SpacingIsolatedC.Text = GetStringNoUnit(Frm_OptionsCAL.LocalLWO_MontantCircIsolated, Enu_TypeVariable.SansDimension)
        txt_SpacingCloselyCSteel.Text = GetStringNoUnit(Frm_OptionsCAL.LocalLWO_MontantCircCloselyAcier, Enu_TypeVariable.SansDimension)
        txt_SpacingCloselyCMixte.Text = GetStringNoUnit(Frm_OptionsCAL.LocalLWO_MontantCircCloselyMixte, Enu_TypeVariable.SansDimension)

        txt_SpacingIsolatedR_H.Text = GetStringNoUnit(Frm_OptionsCAL.LocalLWO_MontantRectIsolatedH, Enu_TypeVariable.SansDimension)
        txt_SpacingIsolatedR_A.Text = GetStringNoUnit(Frm_OptionsCAL.LocalLWO_MontantRectIsolatedA, Enu_TypeVariable.SansDimension)

        txt_SpacingCloselyR.Text = GetStringNoUnit(Frm_OptionsCAL.LocalLWO_MontantRectClosely, Enu_TypeVariable.SansDimension)

        txt_SpacingRC_A.Text = GetStringNoUnit(Frm_OptionsCAL.LocalLWO_MontantRectCircA, Enu_TypeVariable.SansDimension)
        txt_SpacingRC_H.Text = GetStringNoUnit(Frm_OptionsCAL.LocalLWO_MontantRectCircH, Enu_TypeVariable.SansDimension)

        txt_WEndOuvC.Text = GetStringNoUnit(Frm_OptionsCAL.LocalLWO_WendSurA0MinCirculaire, Enu_TypeVariable.SansDimension)
        txt_WEndOuvRHauteur.Text = GetStringNoUnit(Frm_OptionsCAL.LocalLWO_WendSurH0MinRectangulaire, Enu_TypeVariable.SansDimension)
        txt_WEndOuvRLongueur.Text = GetStringNoUnit(Frm_OptionsCAL.LocalLWO_WendSurA0MinRectangulaire, Enu_TypeVariable.SansDimension)
    End Sub

    ''' <summary>
    ''' Each Item lookup throws if its key is absent, and the Catch reports it. Labels set before
    ''' the missing key keep their new text, and the rest keep their designer names.
    ''' </summary>
    Private Sub GestionLangue(ByVal MyBloc As Generic.Dictionary(Of String, String))
        Try


            etq_SpacingCirculaire.Text = MyBloc.Item("GRPSPCIRC")
            etq_SpacingIsolatedC.Text = MyBloc.Item("MSPCIRCISOLATED")
            etq_SpacingCloselyCSteel.Text = MyBloc.Item("MSPCCLSPSTEEL")
            etq_SpacingCloselyCMixte.Text = MyBloc.Item("MSPCCLSPCOMP")

            etq_SpacingRectangular.Text = MyBloc.Item("GRPSPRECT")
            etq_SpacingIsolatedR.Text = MyBloc.Item("MSPRISOLATED")
            etq_SpacingCloselyR.Text = MyBloc.Item("MSPRCLSP")

            etq_SpacingRectCirc.Text = MyBloc.Item("GRPSPRECTCIRC")
            etq_SpacingRC.Text = MyBloc.Item("MSPRCLABEL")

            etq_DimensionMontantExtremites.Text = MyBloc.Item("WENDLIMITS")
            etq_OuverturesC.Text = MyBloc.Item("WENDC")
            etq_OuverturesR.Text = MyBloc.Item("WENDR")

            cmd_RetablirDefaut.Text = MyBloc.Item("RETABLIR")




        Catch ex As Exception
            GestionErreursACB(Me.Name, "GestionLangue", "Probleme dans la lecture des champs langue")
        End Try
    End Sub
    ''' <summary>
    ''' The dictionary passed here is empty, so the first lookup throws and only the error report
    ''' runs.
    ''' </summary>
    Private Sub MAJLangueFenetre()
        Dim MyBloc As Generic.Dictionary(Of String, String) = Frm_OptionsCAL.BlocLangues(BALISE)
        GestionLangue(MyBloc)
    End Sub
    Private Sub GestionTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_WEndOuvC.TextChanged, txt_WEndOuvRHauteur.TextChanged, txt_WEndOuvRLongueur.TextChanged, txt_SpacingIsolatedR_H.TextChanged, txt_SpacingIsolatedR_A.TextChanged, txt_SpacingIsolatedC.TextChanged, txt_SpacingCloselyR.TextChanged, txt_SpacingCloselyCSteel.TextChanged, txt_SpacingCloselyCMixte.TextChanged, txt_SpacingRC_H.TextChanged, txt_SpacingRC_A.TextChanged

        If lBuild Then Return

        Dim sNameControl As String = sender.name
        Dim Valeur As Double
        Dim ValMin As Double
        Dim ValMax As Double


        Select Case sNameControl
            ' All eleven boxes share the range 0 to 3. A box not listed would keep ValMin and
            ' ValMax at 0.
            Case txt_SpacingCloselyCMixte.Name, txt_SpacingCloselyCSteel.Name, txt_SpacingIsolatedC.Name, txt_SpacingCloselyR.Name, txt_SpacingIsolatedR_A.Name, txt_SpacingIsolatedR_H.Name, txt_SpacingRC_H.Name, txt_SpacingRC_A.Name, txt_WEndOuvC.Name, txt_WEndOuvRHauteur.Name, txt_WEndOuvRLongueur.Name
                ValMin = 0
                ValMax = 3
        End Select


        ' A True result means the entry was rejected: the box turns to the error colour and the
        ' stored field is not changed. For example, "3.5" is above the maximum 3 and is rejected,
        ' while "2" is accepted and stored.
        If ValideSaisieTextBox(sender, True, ValMin, True, ValMax, Valeur) Then
            sender.ForeColor = ColorError.Couleur
        Else
            sender.ForeColor = ColorOK.Couleur
            Select Case sNameControl
                Case txt_SpacingCloselyCMixte.Name
                    Frm_OptionsCAL.LocalLWO_MontantCircCloselyMixte = Valeur
                Case txt_SpacingCloselyCSteel.Name
                    Frm_OptionsCAL.LocalLWO_MontantCircCloselyAcier = Valeur
                Case txt_SpacingIsolatedC.Name
                    Frm_OptionsCAL.LocalLWO_MontantCircIsolated = Valeur
                Case txt_SpacingCloselyR.Name
                    Frm_OptionsCAL.LocalLWO_MontantRectClosely = Valeur
                Case txt_SpacingIsolatedR_A.Name
                    Frm_OptionsCAL.LocalLWO_MontantRectIsolatedA = Valeur
                Case txt_SpacingIsolatedR_H.Name
                    Frm_OptionsCAL.LocalLWO_MontantRectIsolatedH = Valeur
                Case txt_SpacingRC_A.Name
                    Frm_OptionsCAL.LocalLWO_MontantRectCircA = Valeur
                Case txt_SpacingRC_H.Name
                    Frm_OptionsCAL.LocalLWO_MontantRectCircH = Valeur
                Case txt_WEndOuvC.Name
                    Frm_OptionsCAL.LocalLWO_WendSurA0MinCirculaire = Valeur
                Case txt_WEndOuvRHauteur.Name
                    Frm_OptionsCAL.LocalLWO_WendSurH0MinRectangulaire = Valeur
                Case txt_WEndOuvRLongueur.Name
                    Frm_OptionsCAL.LocalLWO_WendSurA0MinRectangulaire = Valeur
            End Select
        End If

    End Sub
    ''' <summary>
    ''' Restores only the eight spacing limits; the three end web-post limits keep their current
    ''' values.
    ''' </summary>
    Private Sub cmd_RetablirDefaut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_RetablirDefaut.Click


        ' Keeps the handler from validating the text written by AfficherValeurs below, since the
        ' fields are already set here.
        lBuild = True

        Frm_OptionsCAL.LocalLWO_MontantCircCloselyMixte = 0.1
        Frm_OptionsCAL.LocalLWO_MontantCircCloselyAcier = 0.1
        Frm_OptionsCAL.LocalLWO_MontantCircIsolated = 1


        Frm_OptionsCAL.LocalLWO_MontantRectClosely = 1
        Frm_OptionsCAL.LocalLWO_MontantRectIsolatedA = 0.25
        Frm_OptionsCAL.LocalLWO_MontantRectIsolatedH = 2

        Frm_OptionsCAL.LocalLWO_MontantRectCircA = 0.5
        Frm_OptionsCAL.LocalLWO_MontantRectCircH = 2


        ' Redisplays all eleven values so the boxes match the restored fields.
        AfficherValeurs()
        For Each oBox As Control In New Control() {txt_SpacingIsolatedC, txt_SpacingCloselyCSteel, txt_SpacingCloselyCMixte, txt_SpacingIsolatedR_H, txt_SpacingIsolatedR_A, txt_SpacingCloselyR, txt_SpacingRC_A, txt_SpacingRC_H, txt_WEndOuvC, txt_WEndOuvRHauteur, txt_WEndOuvRLongueur}
            oBox.ForeColor = ColorOK.Couleur
        Next

        lBuild = False

    End Sub

End Class
