' The editor of the list Etat ("Qualité").
Public Class FrmEtat
    Inherits EditeurListe

    Public Sub New()
        MyBase.New("Qualité", "Etat", "Etat", New MonnaieDBDataSetTableAdapters.EtatTableAdapter())
    End Sub

    Protected Overrides Sub ListeModifiee()
        Accueil.RECHARGER_ETAT = True
    End Sub
End Class
