' The editor of the list Matière ("Thème").
Public Class Matière
    Inherits EditeurListe

    Public Sub New()
        MyBase.New("Thème", "Matière", "Matière", New MonnaieDBDataSetTableAdapters.MatièreTableAdapter())
    End Sub

    Protected Overrides Sub ListeModifiee()
        Accueil.RECHARGER_MATIERE = True
    End Sub
End Class
