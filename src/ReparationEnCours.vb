' Waiting window shown while the database is being repaired: its title and message are set by
' Accueil (LAB1, LAB2) before it is shown.
Public Class ReparationEnCours
    Inherits System.Windows.Forms.Form

    Friend LabelTitre As New Label()
    Friend LabelMessage As New Label()

    Public Sub New()
        FormBorderStyle = FormBorderStyle.FixedToolWindow
        StartPosition = FormStartPosition.CenterScreen
        ControlBox = False
        TopMost = True
        ClientSize = New Size(380, 90)
        LabelTitre.SetBounds(10, 10, 360, 24)
        LabelTitre.Font = New Font(Font, FontStyle.Bold)
        LabelMessage.SetBounds(10, 40, 360, 40)
        Controls.AddRange(New Control() {LabelTitre, LabelMessage})
    End Sub

    Private Sub ReparationEnCours_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        Text = Accueil.LAB1
        LabelTitre.Text = Accueil.LAB1
        LabelMessage.Text = Accueil.LAB2
    End Sub
End Class
