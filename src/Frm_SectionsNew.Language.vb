Partial Public Class Frm_SectionsNew
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' GestionLangue runs before InitialisationFenetre, so the labels and message strings it sets
    ''' are already in place when the window is set up.
    ''' </summary>
    Private Sub Frm_SectionsNew_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load


        ''''' Traduction
        GestionLangue()

        InitialisationFenetre()

    End Sub


    ''' <summary>
    ''' Public, so it can be called again to reload every caption and message string from the
    ''' language file.
    ''' </summary>
    Public Sub GestionLangue()
        ' Ini file
        Dim objReader As New cls_LinesOfFile(FileACB.Langue, "#FRMSECTIONS")
        Dim tabLanguages As Dictionary(Of String, String) = New Dictionary(Of String, String)
        ' CreationBloc receives the empty dictionary and fills it. Every lookup in the Try below
        ' reads from this dictionary.
        objReader.CreationBloc(tabLanguages)

        ' A key missing from the dictionary throws KeyNotFoundException. Control then jumps to the
        ' Catch, so texts assigned before that key keep their new values and everything after it
        ' is skipped.
        Try
            Me.Text = tabLanguages("TITLE")
            cmd_Valider.Text = tabLanguages("OK")
            cmd_Annuler.Text = tabLanguages("CANCEL")
            ' These two group boxes are always left without a caption, whatever the language.
            grp_Draw.Text = ""
            grp_DonneesFinales.Text = ""
            grp_TeSup.Text = tabLanguages("TOPTE")
            Etq_GammeS.Text = tabLanguages("SERIE")
            etq_ProfilS.Text = tabLanguages("PROFIL")
            etq_HiDispoSup.Text = tabLanguages("HISTARAVAIL")
            etq_HiDispoInf.Text = tabLanguages("HISTARAVAIL")
            chk_HiStarSup.Text = tabLanguages("HISTAR")
            etq_NuanceS.Text = tabLanguages("NUANCE")
            grp_TeInf.Text = tabLanguages("BOTTE")
            etq_GammeI.Text = tabLanguages("SERIE")
            etq_ProfilI.Text = tabLanguages("PROFIL")
            chk_HiStarInf.Text = tabLanguages("HISTAR")
            etq_NuanceI.Text = tabLanguages("NUANCE")


            ' The type of the current beam decides where the symmetry wording goes. For types 4
            ' and 2 or 3, the text moves to the visible etq_SectSym label and the checkbox caption
            ' is blanked. For any other type, the checkbox carries the SECTSYM text and the label
            ' is emptied and hidden.
            Select Case tabPoutres(iPoutreEnCours).Type
                Case 4
                    ' Variation
                    Me.etq_SectSym.Text = tabLanguages("CURVEDSYM")
                    chk_Symetric.Text = ""
                    etq_SectSym.Visible = True
                Case 2, 3
                    Me.etq_SectSym.Text = tabLanguages("HVARSYM")
                    chk_Symetric.Text = ""
                    etq_SectSym.Visible = True
                Case Else
                    chk_Symetric.Text = tabLanguages("SECTSYM")
                    etq_SectSym.Text = ""
                    etq_SectSym.Visible = False
            End Select


            chk_PRSSup.Text = tabLanguages("WELDED")
            chk_PRSInf.Text = tabLanguages("WELDED")

            ' The upper and lower panels use the same keys, with " :" appended, so both sections
            ' always show identical wording.
            etq_DimensionsSup.Text = tabLanguages("DIMENSIONSCUST") & " :"
            etq_DimensionsInf.Text = tabLanguages("DIMENSIONSCUST") & " :"
            etq_AcierCustom.Text = tabLanguages("STEEL") & " :"
            etq_AcierCustomInf.Text = tabLanguages("STEEL") & " :"

            opt_FyImpoSup.Text = tabLanguages("CUSTOMSTEEL")
            opt_FyImpoInf.Text = tabLanguages("CUSTOMSTEEL")
            opt_NuanceSup.Text = tabLanguages("GRADE")
            opt_NuanceInf.Text = tabLanguages("GRADE")

            ' The length unit is appended in brackets. For example, a DIMENSIONS text of "X" and a
            ' tabUnitLongueur(indUnitDimensions) entry of "U" give "X (U)".
            etq_Dimensions.Text = tabLanguages("DIMENSIONS") & " (" & tabUnitLongueur(indUnitDimensions) & ")"

            ' String mechanical Results
            strOK = tabLanguages("OK")
            ' strNext and the Previous button caption carry arrow marks pointing in opposite
            ' directions. strNext is only applied to cmd_Valider after the Try, depending on
            ' iComWnd.
            strNext = tabLanguages("NEXT") & " >"
            cmd_Precedent.Text = "< " & tabLanguages("PREVIOUS")

            strCancel = tabLanguages("CANCEL")
            strValDia = tabLanguages("VALDIA")
            strValHauteur = tabLanguages("VALHEIGHT")
            strValRayon = tabLanguages("VALRADIUS")
            strNonAutorise = tabLanguages("NOTAUTHORISED")
            strNoCompatible = tabLanguages("NOTCOMPATIBLE")
            strHauteurMini = tabLanguages("MINIHEIGHT")
            strRatioMaxi = tabLanguages("MAXIRATIO")
            strRatioHauteurMaxi = tabLanguages("MAXIRATIOHEIGHT")
            strRadiusMin1 = tabLanguages("MSGRADIUSMIN1")
            strRadiusMin2 = tabLanguages("MSGRADIUSMIN2")
            ' The leading space and brackets let strEnviron be appended straight after a number.
            ' An ABOUT text of "a" gives " (a)".
            strEnviron = " (" + tabLanguages("ABOUT") + ")"

            ' strHISTAR is not read from this dictionary. Both custom checkboxes show whatever
            ' value it already holds.
            chk_HistarCustomSup.Text = strHISTAR
            chk_HiStarCustomInf.Text = strHISTAR

            strWarningC = tabLanguages("WARNINGC")


        Catch ex As Exception

            ' The error is reported under the form name and this method's name. No exception
            ' escapes, so loading goes on.
            GestionErreursACB(Me.Name, "GestionLangue", "Probleme dans la lecture des champs langue")

        End Try

        ' Runs whether or not the Try succeeded, and overrides the OK caption set at the top of
        ' the Try. With no calling window (Enu_Fenetre.Nulle) the button reads strOK; otherwise it
        ' reads strNext. If a lookup failed before these strings were assigned, they keep whatever
        ' values they held before.
        If iComWnd = Enu_Fenetre.Nulle Then
            cmd_Valider.Text = strOK
        Else
            cmd_Valider.Text = strNext
        End If

    End Sub

End Class
