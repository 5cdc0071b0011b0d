''' <summary>
''' Borderless start-up window shown by Main after the legal dialog. Startup runs on the UI thread,
''' so AfficherSplash sets Task and forces a repaint; Frm_LorlaZo.InitialiseFenetre closes it. It
''' reads nothing from the language file or BimTemp, which are not ready when it is shown.
''' </summary>
Public Class Frm_SplashScreen

    ''' <summary>
    ''' Current start-up step ("Environment", "INI File" ...), painted at the bottom of img_Main.
    ''' </summary>
    Public Task As String = ""

    Private Sub img_Main_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles img_Main.Paint
        DessineEcran(e.Graphics, img_Main.ClientSize, Task)
    End Sub

    ''' <summary>
    ''' Draws the frame, the product title (first letter orange, as in Frm_About), the version, a
    ''' separator, the copyright and the task text. Also used by Frm_TableScreen.
    ''' </summary>
    Friend Shared Sub DessineEcran(ByVal MyGr As Graphics, ByVal Taille As Size, ByVal Task As String)
        Dim Fonte1 As New Font("Arial", 36, FontStyle.Bold Or FontStyle.Italic)
        Dim Fonte2 As New Font("Arial", 16, FontStyle.Bold Or FontStyle.Italic)
        Dim Fonte3 As New Font("Arial", 9, FontStyle.Bold)
        Dim ColBrush As New SolidBrush(OrangeAM), ColBrush2 As New SolidBrush(GrisFonceAM), ColBrush3 As New SolidBrush(GrayAM)
        Dim Titre As String = InfoACB.Titre & ""
        Dim y As Single = 24

        MyGr.Clear(Color.White)
        MyGr.DrawRectangle(Pens.Black, 0, 0, Taille.Width - 1, Taille.Height - 1)
        If Titre.Length > 0 Then
            ' The rest of the title starts at the first letter's width less 45 % of an x, to close
            ' MeasureString's padding.
            MyGr.DrawString(Titre.Substring(0, 1), Fonte1, ColBrush, 24, y)
            MyGr.DrawString(Titre.Substring(1), Fonte1, ColBrush2, 24 + MyGr.MeasureString(Titre.Substring(0, 1), Fonte1).Width - MyGr.MeasureString("x", Fonte1).Width * 0.45, y)
            y = y + MyGr.MeasureString(Titre, Fonte1).Height
        End If
        MyGr.DrawString(VersionACB.Titre & "", Fonte2, ColBrush3, 24, y)
        y = y + MyGr.MeasureString("x", Fonte2).Height + 4
        MyGr.FillRectangle(ColBrush3, 24, y, Taille.Width - 48, 3)
        MyGr.DrawString(VersionACB.Copyright & "", Fonte3, ColBrush2, 24, y + 10)
        MyGr.DrawString(Task & "", Fonte3, ColBrush2, 24, Taille.Height - 12 - MyGr.MeasureString("x", Fonte3).Height)

        Fonte1.Dispose() : Fonte2.Dispose() : Fonte3.Dispose()
        ColBrush.Dispose() : ColBrush2.Dispose() : ColBrush3.Dispose()
    End Sub

End Class
