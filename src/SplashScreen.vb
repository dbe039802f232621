Public NotInheritable Class SplashScreen 'The Form type must be Not Inheritable.

    Private Sub SplashScreen_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.TopMost = False

        ' Load runs before the first display, so this blocks the UI thread for one second.
        Threading.Thread.Sleep(1000)

        With Me
            .Timer1.Enabled = True
            .Icon = My.Resources.Resources.XManager
            .lbl_AppTitle.Text = Application.ProductName
            .lbl_Version.Text = "Versão " & Application.ProductVersion
            .lbl_Copyright.Text = My.Application.Info.Copyright.ToString
            .lbl_Pleasewait.Text = "Por favor, espere a aplicação carregar."
        End With
    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Runs on the UI thread while loading. Marquee style ignores Value, so this does not move
        ' the bar; it stops at Maximum, past which setting Value throws.
        While NewMainForm.FormIsLoading AndAlso Pb_Splash.Value < Pb_Splash.Maximum
            Pb_Splash.Value = Pb_Splash.Value + 1
        End While
    End Sub

    Private Sub SplashScreen_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint

    End Sub
End Class
