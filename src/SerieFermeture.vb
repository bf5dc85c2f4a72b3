' The main form reads the series again when their editor closes.
Partial Class Serie

    Private Sub Serie_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        Accueil.RechargerListes()
    End Sub
End Class
