Partial Public Class Frm_GammaFactors
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Stores the factors, then answers the wizard with the next step (combinations) or Nulle.
    ''' </summary>
    Private Sub cmd_Valider_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmd_Valider.Click
        Dim Psi() As Double = Nothing
        If ValideSaisie(Psi) Then
            TransfertSaisie(Psi)
            If lWizard Then iComWnd = Enu_Fenetre.Combinaisons Else iComWnd = Enu_Fenetre.Nulle
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Stores the factors like OK, then steps back to the loads window.
    ''' </summary>
    Private Sub cmd_Precedent_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmd_Precedent.Click
        Dim Psi() As Double = Nothing
        If ValideSaisie(Psi) Then
            TransfertSaisie(Psi)
            iComWnd = Enu_Fenetre.Chargement
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Checks every box in use against its range (gamma GAMMAMIN..GAMMAMAX, psi PSIMIN..PSIMAX) and
    ''' marks the faulty ones. Psi returns the psi values, Q1 row (0 to 2) then Q2 row (3 to 5).
    ''' </summary>
    Private Function ValideSaisie(ByRef Psi() As Double) As Boolean
        Dim lOK As Boolean, res As Boolean = True, Valeur As Double
        Dim tabTxt() As TextBox = {txt_GammaGSup, txt_GammaGInf, txt_GammaQ, txt_GammaM0, txt_GammaM1, txt_GammaM2, txt_GammaMFeu, _
                                   txt_GammaC, txt_GammaCFeu, txt_GammaV, txt_GammaVFeu, txt_GammaS, txt_GammaP, txt_GammaV2}
        Dim tabErr() As ErrorProvider = {Err_GammaGSup, Err_GammaGInf, Err_GammaQ, Err_GammaM0, Err_GammaM1, Err_GammaM2, Err_GammaMFeu, _
                                         Err_GammaC, Err_GammaCFeu, Err_GammaV, Err_GammaVFeu, Err_GammaS, Err_GammaP, Err_GammaV2}
        Dim tabPsi() As TextBox = {txt_Q1Psi0, txt_Q1Psi1, txt_Q1Psi2, txt_Q2Psi0, txt_Q2Psi1, txt_Q2Psi2}
        ' The second shear factor counts only when it is used.
        For i As Integer = 0 To tabTxt.Length - If(chk_DoubleGammaV.Checked, 1, 2)
            GestionErreurTextBox(tabTxt(i), tabErr(i), GAMMAMIN, True, GAMMAMAX, True, 1, lOK, tabTxt(i).Name.Substring(4), _
                                 BlocMessage.Item("ERRVALEUR"), BlocMessage.Item("ERRVALNUM"), BlocMessage.Item("ERRVALHLIM"), "", Valeur)
            res = res And lOK
        Next
        ' In defaults mode only the Q1 row is shown.
        ReDim Psi(5)
        For i As Integer = 0 To If(lDefaut, 2, 5)
            GestionErreurTextBox(tabPsi(i), tabErrPsi(i), PSIMIN, True, PSIMAX, True, 1, lOK, "Psi" & (i Mod 3), _
                                 BlocMessage.Item("ERRVALEUR"), BlocMessage.Item("ERRVALNUM"), BlocMessage.Item("ERRVALHLIM"), "", Psi(i))
            res = res And lOK
        Next
        Return res
    End Function

    ''' <summary>
    ''' Defaults mode: the factors and psi become the defaults of the session, and with
    ''' chk_SetAsDefaut also those of the settings file. Beam mode: they go to the current beam and
    ''' its loads Q1 and Q2, which is marked modified when a value changed.
    ''' </summary>
    Private Sub TransfertSaisie(ByVal Psi() As Double)
        If lDefaut Then
            GammaFactors = MyGamma
            Psi0Defaut = Psi(0) : Psi1Defaut = Psi(1) : Psi2Defaut = Psi(2)
            If chk_SetAsDefaut.Checked Then
                GammaFactorsDefaut = MyGamma
                Psi0DefautInit = Psi(0) : Psi1DefautInit = Psi(1) : Psi2DefautInit = Psi(2)
                GenereFichierINI(FileACB.INI)
            End If
        Else
            With tabPoutres(iPoutreEnCours)
                Dim lModif As Boolean = Not .Gamma.Equals(MyGamma)
                .Gamma = MyGamma
                For iQ As Integer = 1 To 2
                    With .Chargements(iQ)
                        lModif = lModif Or .Psi0 <> Psi(3 * iQ - 3) Or .Psi1 <> Psi(3 * iQ - 2) Or .Psi2 <> Psi(3 * iQ - 1)
                        .Psi0 = Psi(3 * iQ - 3) : .Psi1 = Psi(3 * iQ - 2) : .Psi2 = Psi(3 * iQ - 1)
                    End With
                Next
                If lModif Then .EstModifiee()
            End With
        End If
    End Sub

    ''' <summary>
    ''' Draws psi with the digit that ends the box name as subscript, placed like the gamma symbols
    ''' and at the 0.75 scale of the psi symbols of the options window.
    ''' </summary>
    Private Sub SymbolePsi_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles img_Psi0.Paint, img_Psi1.Paint, img_Psi2.Paint
        Dim Taille As Single = e.Graphics.MeasureString("X", FontNormal).Height
        DrawSymbol(e.Graphics, Brushes.Black, "y", sender.Name.Substring(sender.Name.Length - 1), sender.Width * 0.05, _
                   (sender.Height / 2 - Taille) / 2, Taille / 2, True, Enu_Alignement.Gauche, FontNormal, FontSymbol, FontIndice, 0.75)
    End Sub

    ''' <summary>
    ''' Selects the whole value on entry, so typing replaces it.
    ''' </summary>
    Private Sub GestionEnterTextBox(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_GammaC.Enter, txt_GammaGInf.Enter, _
        txt_GammaGSup.Enter, txt_GammaM0.Enter, txt_GammaM1.Enter, txt_GammaM2.Enter, txt_GammaMFeu.Enter, txt_GammaQ.Enter, txt_GammaV.Enter, _
        txt_Q1Psi0.Enter, txt_Q1Psi1.Enter, txt_Q1Psi2.Enter, txt_Q2Psi0.Enter, txt_Q2Psi1.Enter, txt_Q2Psi2.Enter
        sender.SelectAll()
    End Sub

    ''' <summary>
    ''' Releases the pen and the fonts of the symbols, whichever button closes the window.
    ''' </summary>
    Private Sub Frm_GammaFactors_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        MyPen.Dispose()
        FontNormal.Dispose() : FontIndice.Dispose() : FontSymbol.Dispose()
    End Sub

End Class
