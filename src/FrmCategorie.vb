' The editor of the list Categorie ("Statut").
Public Class FrmCategorie
    Inherits EditeurListe

    Public Sub New()
        MyBase.New("Statut", "Categorie", "Categorie", New MonnaieDBDataSetTableAdapters.CategorieTableAdapter())
    End Sub

    Protected Overrides Sub ListeModifiee()
        Accueil.RECHARGER_CATEGORIE = True
    End Sub
End Class
