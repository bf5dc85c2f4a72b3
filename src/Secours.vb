' Shown when the start cannot load a table of the database: it offers the ways of recovering
' that the program has.
Public Class Secours
    Inherits System.Windows.Forms.Form

    Friend WithEvents ButtonContinuer As New Button()
    Friend WithEvents ButtonCompacter As New Button()
    Friend WithEvents ButtonRestaurer As New Button()
    Friend WithEvents ButtonDossier As New Button()
    Friend WithEvents ButtonSupport As New Button()
    Friend WithEvents ButtonQuitter As New Button()

    Public Sub New()
        MiseEnPage(Me, "Problème d'accès à la base de données", 420, 250)
        StartPosition = FormStartPosition.CenterScreen
        Dim message As New Label() With {.Location = New Point(10, 10), .Size = New Size(400, 50),
            .Text = "Une partie de la base de données n'a pas pu être lue." & vbCrLf & "Choisissez comment continuer :"}
        Controls.Add(message)
        ' The buttons and their texts are paired by index, so a new button needs its text at the
        ' same position. Each button sits 30 pixels below the one before, from y = 65, so the
        ' sixth spans 215 to 241.
        Dim boutons() As Button = {ButtonContinuer, ButtonCompacter, ButtonRestaurer, ButtonDossier, ButtonSupport, ButtonQuitter}
        Dim textes() As String = {"Continuer", "Compacter et réparer la base", "Restaurer une sauvegarde", "Changer le dossier de la base", "Contacter le support", "Quitter"}
        For i As Integer = 0 To boutons.Length - 1
            boutons(i).SetBounds(60, 65 + 30 * i, 300, 26)
            boutons(i).Text = textes(i)
            Controls.Add(boutons(i))
        Next
        ' Enter chooses Continuer, the choice that changes nothing.
        AcceptButton = ButtonContinuer
    End Sub

    Private Sub ButtonContinuer_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonContinuer.Click
        Close()
    End Sub

    Private Sub ButtonCompacter_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonCompacter.Click
        ' The form closes only after the compaction has returned.
        Accueil.Compacter_la_Base(True, False)
        Close()
    End Sub

    Private Sub ButtonRestaurer_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonRestaurer.Click
        ' Sauvegarde is used through its default instance. The restore tab is selected before the
        ' form is shown, and a restore that succeeds restarts the program through
        ' Accueil.Redemarrer.
        Sauvegarde.TabControl1.SelectTab(1)
        Sauvegarde.ShowDialog()
        Close()
    End Sub

    ' The new folder is read at the next start.
    Private Sub ButtonDossier_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonDossier.Click
        ' The message is shown after the folder dialog closes, whether or not a folder was
        ' changed.
        ChangerChemin.ShowDialog()
        MsgBox("Le nouveau dossier sera pris en compte au prochain démarrage.")
        Close()
    End Sub

    Private Sub ButtonSupport_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonSupport.Click
        ' This choice does not close the form, so another way of recovering can still be chosen
        ' afterwards.
        Accueil.ContacterAuteur()
    End Sub

    Private Sub ButtonQuitter_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonQuitter.Click
        End
    End Sub
End Class
