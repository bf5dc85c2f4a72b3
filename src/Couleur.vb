' The editor of the list Couleur ("Type de poste").
Public Class Couleur
    Inherits EditeurListe

    Public Sub New()
        MyBase.New("Type de poste", "Couleur", "Epoque", New MonnaieDBDataSetTableAdapters.CouleurTableAdapter())
    End Sub

    Protected Overrides Sub ListeModifiee()
        Accueil.RECHARGER_COULEUR = True
    End Sub
End Class
