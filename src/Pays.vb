' The editor of the list Pays ("Pays").
Public Class Pays
    Inherits EditeurListe

    Public Sub New()
        MyBase.New("Pays", "Pays", "Pays", New MonnaieDBDataSetTableAdapters.PaysTableAdapter())
    End Sub

    Protected Overrides Sub ListeModifiee()
        Accueil.RECHARGER_PAYS = True
    End Sub
End Class
