''' <summary>
''' Window of the \TABLE mode, shown modally by PiloteCalculModeTable. Once shown it runs
''' PiloteTables on the instruction file named in FileACB.InstructionTable; PiloteTables shows the
''' progress through Task and img_Main and closes the window when it ends. The window closes here
''' too when PiloteTables stops early on a bad header.
''' </summary>
Public Class Frm_TableScreen

    ''' <summary>
    ''' Progress text ("Tables 3/5"), painted at the bottom of img_Main.
    ''' </summary>
    Public Task As String = ""

    ''' <summary>
    ''' PiloteTables disposes this window, which Mono does not allow while ShowDialog is still
    ''' setting up its loop, so the run is posted to start inside the loop.
    ''' </summary>
    Private Sub Frm_TableScreen_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Me.BeginInvoke(New MethodInvoker(AddressOf LanceTables))
    End Sub

    Private Sub LanceTables()
        Dim lOK As Boolean
        PiloteTables(FileACB.InstructionTable, lOK)
        If Not Me.IsDisposed Then Me.Close()
    End Sub

    Private Sub img_Main_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles img_Main.Paint
        Frm_SplashScreen.DessineEcran(e.Graphics, img_Main.ClientSize, Task)
    End Sub

End Class
