' Offers the full version: the order is placed on the publisher's site. Nothing here records a
' payment, so the program stays as it is.
Public Class Commander
    Inherits System.Windows.Forms.Form

    Friend WithEvents ButtonCommander As New Button()
    Friend WithEvents ButtonFermer As New Button()

    Public Sub New()
        MiseEnPage(Me, "Version complète", 380, 140)
        Controls.Add(New Label() With {.Location = New Point(10, 10), .Size = New Size(360, 70),
            .Text = "La version complète du logiciel lève la limite du nombre de fiches." & vbCrLf & vbCrLf & "La commande se fait en ligne, sur la page de commande de l'éditeur. Le code de déverrouillage vous est ensuite envoyé."})
        ButtonCommander.SetBounds(10, 100, 170, 28)
        ButtonCommander.Text = "Commander en ligne"
        ButtonFermer.SetBounds(290, 100, 80, 28)
        ButtonFermer.Text = "Fermer"
        ButtonFermer.DialogResult = DialogResult.Cancel
        Controls.AddRange(New Control() {ButtonCommander, ButtonFermer})
        CancelButton = ButtonFermer
    End Sub

    Private Sub ButtonCommander_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonCommander.Click
        Accueil.LancerPageWeb("https://" & Accueil.SUFFIX_URL & "/commande.php")
    End Sub
End Class
