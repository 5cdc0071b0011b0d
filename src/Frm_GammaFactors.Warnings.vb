Partial Public Class Frm_GammaFactors
  Inherits System.Windows.Forms.Form

#Region "Event Handlers"
  ''' <summary>
  ''' One handler paints every gamma picture box. The sender's Name picks the subscript. Width,
  ''' Height and Name are read late-bound from sender.
  ''' </summary>
  Private Sub GammaM_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles img_GammaM0.Paint, _
      img_GammaM1.Paint, img_GammaM2.Paint, img_GammaMFeu.Paint, img_GammaV.Paint, _
      img_GammaV2.Paint, img_GammaVFeu.Paint, img_GammaC.Paint, _
      img_GammaCFeu.Paint, img_GammaQ.Paint, img_GammaS.Paint, img_GammaP.Paint, img_GammaGInf.Paint, img_GammaGSup.Paint
    Dim SymboleGamma As String
    Dim Taille As Single
    Dim DemiTaille As Single
    Dim Margin As Single
    Dim GammaHeight As Single
    Dim GammaYShift As Single
    Dim TmpHeight As Single
    Dim TmpWidth As Single

    TmpWidth = sender.Width
    TmpHeight = sender.Height
    ' The left margin is 5% of the box width, and DrawSymbol uses it as the x offset. For example,
    ' a width of 60 gives a margin of 3.
    Margin = TmpWidth * 0.05
    GammaHeight = Margin
    Taille = e.Graphics.MeasureString("X", FontNormal).Height
    DemiTaille = Taille / 2
    ' Half of the spare space in the upper half of the box becomes the y offset. For example, with
    ' a height of 40 and a text height of 14, (20 - 14) / 2 = 3. The offset goes negative when
    ' half the box is shorter than one line of text.
    GammaYShift = (TmpHeight / 2 - Taille) / 2


    ' If the sender matches no case, SymboleGamma stays Nothing and is passed that way to
    ' DrawSymbol.
    SymboleGamma = Nothing
    Select Case sender.name
      Case img_GammaM0.Name
        SymboleGamma = "M0"
      Case img_GammaM1.Name
        SymboleGamma = "M1"
      Case img_GammaM2.Name
        SymboleGamma = "M2"
      Case img_GammaMFeu.Name
        SymboleGamma = "M,fi"
      Case img_GammaV.Name
        If MyGamma.lDiffGammaV Then
          SymboleGamma = "V,1"
        Else
          SymboleGamma = "V"
        End If
      Case img_GammaV2.Name
        If MyGamma.lDiffGammaV Then
          SymboleGamma = "V,2"
        Else
          SymboleGamma = "V,XX"
        End If
      Case img_GammaVFeu.Name
        SymboleGamma = "V,fi"
      Case img_GammaC.Name
        SymboleGamma = "C"
      Case img_GammaCFeu.Name
        SymboleGamma = "C,fi"
      Case img_GammaGInf.Name
        SymboleGamma = "G,inf"
      Case img_GammaGSup.Name
        SymboleGamma = "G,sup"
      Case img_GammaQ.Name
        SymboleGamma = "Q"
      Case img_GammaS.Name
        SymboleGamma = "S"
      Case img_GammaP.Name
        SymboleGamma = "P"
    End Select

    ' Draws the main character "g" with SymboleGamma as its subscript at (Margin, GammaYShift),
    ' left-aligned. All three fonts are passed.
    DrawSymbol(e.Graphics, Brushes.Black, "g", SymboleGamma, Margin, GammaYShift, _
      DemiTaille, True, Enu_Alignement.Gauche, FontNormal, FontSymbol, FontIndice, 1)
  End Sub

  ''' <summary>
  ''' Runs on MouseEnter of the icon. It places pan_Warning beside the icon while keeping it within
  ''' the form's size, then shows it.
  ''' </summary>
  Private Sub GestionAfficheWarning(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
    img_Warning.MouseEnter
    Dim strClicked As String
    Dim X As Single
    Dim Y As Single
    Dim IdealW As Single
    Dim IdealH As Single
    Dim LineLength As Single

    Dim W As Single
    Dim H As Single
    Dim gr As System.Drawing.Graphics

    Dim strLignes() As String
    Dim LigneEnCours As String
    Dim SpaceW As Single
    Dim CurrentW As Single

    Dim j As Integer
    Dim indice As Integer

    strClicked = sender.name
    gr = etq_WarningMain.CreateGraphics

    indice = 0
    Select Case strClicked
      Case img_Warning.Name
        ' The icon's position is relative to grp_Resistances, so the group box offset is added to
        ' convert it to form coordinates. Subtracting the panel width puts the panel's right edge
        ' on the icon's left edge.
        X = img_Warning.Left - pan_Warning.Width + grp_Resistances.Left
        Y = img_Warning.Top + grp_Resistances.Top

    End Select


    LigneEnCours = etq_WarningMain.Text

    strLignes = Split(LigneEnCours, " ")

    IdealW = etq_WarningMain.Width
    CurrentW = 0
    SpaceW = gr.MeasureString(" ", etq_WarningMain.Font).Width
    indice = 1

    For j = 0 To strLignes.GetUpperBound(0)
      H = gr.MeasureString(strLignes(j), etq_WarningMain.Font).Width
      If CurrentW > 0 Then LineLength = SpaceW Else LineLength = 0


      If CurrentW + LineLength + H > IdealW Then
        indice = indice + 1
        CurrentW = H
      Else
        CurrentW = CurrentW + LineLength + H
      End If
    Next
    gr.Dispose()

    W = X
    H = Y
    ' If the panel would pass the bottom of the form, its bottom is pinned to Me.ClientSize.Height. For
    ' example, with a height of 400, a panel of 100 and Y = 350, H becomes 300. If it also
    ' overflows on the right, it moves left by one more icon width.
    If H + pan_Warning.Height > Me.ClientSize.Height Then
      H = Me.ClientSize.Height - pan_Warning.Height
      If W + pan_Warning.Width > Me.Width Then
        W = X - img_Warning.Width - pan_Warning.Width
      End If
    Else
      ' When only the right side overflows, the panel drops below the icon if it still fits
      ' vertically. Otherwise it moves one icon width further left.
      If W + pan_Warning.Width > Me.Width Then
        If H + pan_Warning.Height + img_Warning.Height <= Me.ClientSize.Height Then
          W = X - pan_Warning.Width
          H = H + img_Warning.Height
        Else
          W = X - img_Warning.Width - pan_Warning.Width
        End If
      End If
    End If
    ' CInt rounds the Single values to the nearest whole pixel.
    pan_Warning.Left = CInt(W)
    pan_Warning.Top = CInt(H)

    pan_Warning.Visible = True
  End Sub

  ''' <summary>
  ''' The panel is hidden on MouseLeave, so it is visible only while the pointer is over the icon.
  ''' </summary>
  Private Sub GestionCacheWarning(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
      img_Warning.MouseLeave
    pan_Warning.Visible = False
  End Sub
#End Region

End Class
