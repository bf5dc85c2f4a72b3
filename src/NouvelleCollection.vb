' Creates a collection (its row in Sequence, numbered from 0) and opens it.
Public Class NouvelleCollection
    Inherits DialogueCollection

    Public Sub New()
        MyBase.New("Nouvelle collection", False, "Nom :")
    End Sub

    Private Sub NouvelleCollection_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        TextBoxNom.Text = ""
    End Sub

    Protected Overrides Function Appliquer() As Boolean
        Dim nom As String = Trim(TextBoxNom.Text)
        If Not NomValide(nom) Then Return False
        Accueil.SequenceTableAdapter.CreerNewCollection(0, nom, "")
        Ouvrir(nom)
        Return True
    End Function
End Class
