Public Class SplashScreen
    ' Opens the main window in the language of the settings; again after each ChangeLanguage.
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Timer1.Stop()
        ' ChangeLanguage sets the interval to 1, so it is reset for the next close.
        Timer1.Interval = 2000
        If My.Settings.sLanguage <> "" Then My.Application.ChangeUICulture(My.Settings.sLanguage)
        Me.Hide()
        Dim mForm As New frmMain
        AddHandler mForm.FormClosed, AddressOf MainForm_FormClosed
        mForm.Show()
    End Sub

    ' ChangeLanguage closes the main window after setting the interval to 1, and the next tick
    ' opens a fresh one. Any other close ends the program.
    Private Sub MainForm_FormClosed(sender As Object, e As FormClosedEventArgs)
        If Timer1.Interval <> 1 Then Me.Close()
    End Sub
End Class
