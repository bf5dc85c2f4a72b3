' Deletes a collection with its records. When it is the one shown, the main form opens another
' one, or a new default collection when none is left.
Public Class SupprimerCollection
    Inherits DialogueCollection

    Public Sub New()
        MyBase.New("Supprimer une collection", True, "")
    End Sub

    Private Sub SupprimerCollection_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        RemplirListe()
    End Sub

    Protected Overrides Function Appliquer() As Boolean
        ' Without a selection nothing is asked and nothing is deleted.
        If ListeCollections.SelectedItem Is Nothing Then Return False
        Dim nom As String = ListeCollections.SelectedItem.ToString
        If MsgBox("Voulez-vous supprimer la collection " & nom & " et toutes ses fiches ?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, "Confirmation de suppression") <> MsgBoxResult.Yes Then Return False
        ' Names are compared without regard to case, so "perso" matches a current collection named
        ' "Perso".
        Dim courante As Boolean = String.Equals(nom, Accueil.NOM_COLLEC_COURANTE, StringComparison.OrdinalIgnoreCase)
        ' The pending record is saved only when another collection is deleted, because the current
        ' collection's records are about to go.
        If Not courante Then Accueil.SaveEnregistrement()
        Executer("DELETE FROM Monnaie WHERE COL_TYPE = ?", nom)
        Executer("DELETE FROM Sequence WHERE COL_TYPE = ?", nom)
        If courante Then
            ' The in-memory rows of the deleted collection are dropped before another collection
            ' is opened.
            Accueil.MonnaieDBDataSet.Monnaie.Clear()
            Dim autre As String = Collections().FirstOrDefault()
            If autre Is Nothing Then
                ' Reached only when no collection is left. A licence status other than 3 gives
                ' "Collection Demo", and 3 gives "Collection Perso".
                autre = If(Accueil.STATUTLICENCE <> 3, "Collection Demo", "Collection Perso")
                Accueil.SequenceTableAdapter.CreerNewCollection(0, autre, "")
            End If
            Ouvrir(autre)
        End If
        Return True
    End Function
End Class
