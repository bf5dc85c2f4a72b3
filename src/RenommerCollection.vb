' Renames a collection, in its records and in its row of Sequence.
Public Class RenommerCollection
    Inherits DialogueCollection

    Public Sub New()
        MyBase.New("Renommer une collection", True, "Nouveau nom :")
    End Sub

    Private Sub RenommerCollection_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        RemplirListe()
        TextBoxNom.Text = ""
    End Sub

    Protected Overrides Function Appliquer() As Boolean
        If ListeCollections.SelectedItem Is Nothing Then Return False
        Dim ancien As String = ListeCollections.SelectedItem.ToString
        Dim nom As String = Trim(TextBoxNom.Text)
        If Not NomValide(nom) Then Return False
        ' The current record is saved before its collection name changes under it.
        Accueil.SaveEnregistrement()
        ' The parameters are positional: the new name fills the first ? and the old name the
        ' second. Both tables change. The collection is then reopened only if it was the one open,
        ' compared without regard to case.
        Executer("UPDATE Monnaie SET COL_TYPE = ? WHERE COL_TYPE = ?", nom, ancien)
        Executer("UPDATE Sequence SET COL_TYPE = ? WHERE COL_TYPE = ?", nom, ancien)
        If String.Equals(ancien, Accueil.NOM_COLLEC_COURANTE, StringComparison.OrdinalIgnoreCase) Then Ouvrir(nom)
        Return True
    End Function
End Class
