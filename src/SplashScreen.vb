''' <summary>
''' Loops a progress bar while the splash screen is open.
''' </summary>
Public NotInheritable Class SplashScreen

    Private Sub SplashScreen_Load(sender As Object, e As EventArgs) Handles Me.Load
        Relogio.Enabled = True
    End Sub

    Private Sub Relogio_Tick(sender As Object, e As EventArgs) Handles Relogio.Tick
        ' Reaching Maximum wraps the bar back to Minimum, so it keeps cycling.
        If PB.Value = PB.Maximum Then
            PB.Value = PB.Minimum
        Else
            PB.Value = PB.Value + 1
        End If
        PB.Refresh()
        Me.Refresh()
    End Sub
End Class
