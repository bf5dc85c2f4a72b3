' Multi-criteria search: every criterion given must hold. The main form keeps the criteria
' (SPAYS, STHEME, ...) as the patterns of its query, "%" standing for any value, and two values
' for a box (0 and 1 for either).
Public Class Filtres
    Inherits System.Windows.Forms.Form

    Friend WithEvents ComboPays As New ComboBox()
    Friend WithEvents ComboTheme As New ComboBox()
    Friend WithEvents ComboStatut As New ComboBox()
    Friend WithEvents TextBoxDesignation As New TextBox()
    Friend WithEvents TextBoxAnnee As New TextBox()
    Friend WithEvents TextBoxRef As New TextBox()
    Friend WithEvents ComboPossession As New ComboBox()
    Friend WithEvents ComboDouble As New ComboBox()
    Friend WithEvents ButtonOK As New Button()
    Friend WithEvents ButtonAnnuler As New Button()

    Public Sub New()
        MiseEnPage(Me, "Recherche multicritères", 350, 292)
        ' champs and libelles are parallel arrays; each line sits 30 units below the one before.
        Dim champs() As Control = {ComboPays, ComboTheme, ComboStatut, TextBoxDesignation, TextBoxAnnee, TextBoxRef, ComboPossession, ComboDouble}
        Dim libelles() As String = {"Pays", "Thème", "Statut", "Désignation", "Année", "Réf. catalogue", "Possession", "Double"}
        For i As Integer = 0 To champs.Length - 1
            Controls.Add(New Label() With {.Text = libelles(i) & " :", .Location = New Point(10, 13 + 30 * i), .AutoSize = True})
            champs(i).SetBounds(120, 10 + 30 * i, 220, 22)
            Controls.Add(champs(i))
        Next
        For Each choix As ComboBox In {ComboPossession, ComboDouble}
            choix.DropDownStyle = ComboBoxStyle.DropDownList
            choix.Items.AddRange(New Object() {"Indifférent", "Oui", "Non"})
            ' Indifférent is chosen by default, so these criteria do not restrict the search.
            choix.SelectedIndex = 0
        Next
        BoutonsOKAnnuler(Me, ButtonOK, ButtonAnnuler, 256)
    End Sub

    Private Sub Filtres_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        ' Each pair links a combo to its list table. The items are rebuilt on each load, so edits
        ' made in the list editors show up.
        For Each paire In {Tuple.Create(ComboPays, CType(Accueil.MonnaieDBDataSet.Pays, DataTable)), Tuple.Create(ComboTheme, CType(Accueil.MonnaieDBDataSet.Matière, DataTable)), Tuple.Create(ComboStatut, CType(Accueil.MonnaieDBDataSet.Categorie, DataTable))}
            paire.Item1.Items.Clear()
            For Each ligne As DataRow In paire.Item2.Rows
                paire.Item1.Items.Add(ligne(1).ToString)
            Next
        Next
    End Sub

    ' An empty criterion takes any value.
    Private Shared Function Motif(texte As String, Optional partiel As Boolean = False) As String
        texte = Trim(texte)
        If texte = "" Then Return "%"
        ' Only a partial pattern is wrapped in "%". For example, "Marianne" becomes "%Marianne%";
        ' other criteria must match the whole value.
        Return If(partiel, "%" & texte & "%", texte)
    End Function

    Private Shared Sub Bornes(choix As ComboBox, ByRef valeur1 As String, ByRef valeur2 As String)
        ' Oui gives the bounds 1 and 1, Non gives 0 and 0, and Indifférent gives 0 and 1, which
        ' accepts either value.
        valeur1 = If(choix.Text = "Oui", "1", "0")
        valeur2 = If(choix.Text = "Non", "0", "1")
    End Sub

    Private Sub ButtonOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonOK.Click
        Accueil.SPAYS = Motif(ComboPays.Text)
        Accueil.STHEME = Motif(ComboTheme.Text)
        Accueil.SSTATUT = Motif(ComboStatut.Text)
        ' Only the designation is searched as a part of the text.
        Accueil.SDESIGNATION = Motif(TextBoxDesignation.Text, True)
        Accueil.SANNEE = Motif(TextBoxAnnee.Text)
        Accueil.SREF = Motif(TextBoxRef.Text)
        Bornes(ComboPossession, Accueil.SPOSSESSION1, Accueil.SPOSSESSION2)
        Bornes(ComboDouble, Accueil.SDOUBLE1, Accueil.SDOUBLE2)
        Accueil.DERNIERE_RECHERCHE = "multi"
        ' The criteria take effect at once. An empty result only shows a warning, and the dialog
        ' still closes with OK.
        Accueil.reappliquerDerniereRecherche()
        If Accueil.MonnaieBindingSource.Count = 0 Then MsgBox("Aucune fiche ne correspond à cette recherche.", MsgBoxStyle.Information, Text)
        DialogResult = DialogResult.OK
        Close()
    End Sub
End Class
