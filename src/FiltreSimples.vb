' Simple search: one field and one value. The main form keeps them (CHAMPS_FILTRE,
' VALEUR_FILTRE) to show the matching records and to search again.
Public Class FiltreSimples
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' ComboChamp holds a fixed list of field names. ComboValeur offers a list and also takes free
    ''' text.
    ''' </summary>
    Friend WithEvents ComboChamp As New ComboBox()
    Friend WithEvents ComboValeur As New ComboBox()
    Friend WithEvents ButtonOK As New Button()
    Friend WithEvents ButtonAnnuler As New Button()

    Public Sub New()
        MiseEnPage(Me, "Recherche simple", 340, 110)
        Controls.Add(New Label() With {.Text = "Champ :", .Location = New Point(10, 13), .AutoSize = True})
        Controls.Add(New Label() With {.Text = "Valeur :", .Location = New Point(10, 43), .AutoSize = True})
        ComboChamp.SetBounds(80, 10, 250, 22)
        ComboChamp.DropDownStyle = ComboBoxStyle.DropDownList
        ComboChamp.Items.AddRange(New Object() {"Pays", "Thème", "Possession", "Statut", "Album", "Désignation", "Double", "Année"})
        ComboValeur.SetBounds(80, 40, 250, 22)
        Controls.AddRange(New Control() {ComboChamp, ComboValeur})
        BoutonsOKAnnuler(Me, ButtonOK, ButtonAnnuler, 76)
    End Sub

    Private Sub FiltreSimples_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        ' The last field is restored if it is one of the list. Otherwise Désignation is chosen
        ' with an empty value.
        ComboChamp.SelectedItem = If(ComboChamp.Items.Contains(Accueil.CHAMPS_FILTRE), Accueil.CHAMPS_FILTRE, "Désignation")
        ' Setting the field first raises SelectedIndexChanged, which clears the value, so the
        ' value must be set after it.
        ComboValeur.Text = If(ComboChamp.Items.Contains(Accueil.CHAMPS_FILTRE), Accueil.VALEUR_FILTRE, "")
    End Sub

    ' The values of the field's list are offered; Oui and Non for a box.
    Private Sub ComboChamp_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ComboChamp.SelectedIndexChanged
        ComboValeur.Items.Clear()
        ComboValeur.Text = ""
        Dim liste As DataTable = Nothing
        Select Case ComboChamp.Text
            Case "Possession", "Double"
                ComboValeur.Items.AddRange(New Object() {"Oui", "Non"})
                ' Oui is selected by default for these fields.
                ComboValeur.SelectedIndex = 0
            Case "Pays"
                liste = Accueil.MonnaieDBDataSet.Pays
            Case "Thème"
                liste = Accueil.MonnaieDBDataSet.Matière
            Case "Statut"
                liste = Accueil.MonnaieDBDataSet.Categorie
        End Select
        If liste IsNot Nothing Then
            For Each ligne As DataRow In liste.Rows
                ' The second column of each list row holds the value shown.
                ComboValeur.Items.Add(ligne(1).ToString)
            Next
        End If
    End Sub

    Private Sub ButtonOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonOK.Click
        Dim valeur As String = Trim(ComboValeur.Text)
        ' For an Oui/Non field, the value must be one of the two items, compared with case. For
        ' example, "oui" typed by hand is refused.
        If valeur = "" OrElse (ComboValeur.Items.Contains("Oui") AndAlso Not ComboValeur.Items.Contains(valeur)) Then
            MsgBox("Veuillez indiquer la valeur recherchée.", MsgBoxStyle.Information, Text)
            Exit Sub
        End If
        Accueil.CHAMPS_FILTRE = ComboChamp.Text
        Accueil.VALEUR_FILTRE = valeur
        Accueil.DERNIERE_RECHERCHE = "simple"
        ' The search runs at once. An empty result only shows a warning, and the dialog still
        ' closes with OK.
        Accueil.reappliquerDerniereRecherche()
        If Accueil.MonnaieBindingSource.Count = 0 Then MsgBox("Aucune fiche ne correspond à cette recherche.", MsgBoxStyle.Information, Text)
        DialogResult = DialogResult.OK
        Close()
    End Sub
End Class
