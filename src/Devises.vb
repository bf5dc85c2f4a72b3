' The editor of the list Devises ("Mode d'impression").
Public Class Devises
    Inherits EditeurListe

    Public Sub New()
        MyBase.New("Mode d'impression", "Devises", "Devises", New MonnaieDBDataSetTableAdapters.DevisesTableAdapter())
    End Sub

    Protected Overrides Sub ListeModifiee()
        Accueil.RECHARGER_DEVISE = True
    End Sub
End Class
