' Moves the selected records (or the current one) into another collection, where they take the
' next numbers.
Public Class CopierVersAutreBiblio
    Inherits DialogueCollection

    Public Sub New()
        MyBase.New("Transférer vers une autre collection", True, "")
    End Sub

    Private Sub CopierVersAutreBiblio_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        RemplirListe(True)
    End Sub

    ''' <summary>
    ''' Returns False when no destination is chosen or no row can be found. Otherwise it returns
    ''' True once the transfer has been attempted.
    ''' </summary>
    Protected Overrides Function Appliquer() As Boolean
        If ListeCollections.SelectedItem Is Nothing Then
            MsgBox("Veuillez choisir la collection de destination.", MsgBoxStyle.Information, Text)
            Return False
        End If
        Dim cible As String = ListeCollections.SelectedItem.ToString
        Dim grille As DataGridView = Accueil.MonnaieDataGridView
        Accueil.SaveEnregistrement()
        Dim lignes As New List(Of DataRowView)
        ' The new-row placeholder has no data row behind it, so it is skipped. The current row is
        ' used only when no full row is selected.
        For Each ligne As DataGridViewRow In grille.SelectedRows
            If Not ligne.IsNewRow Then lignes.Add(CType(ligne.DataBoundItem, DataRowView))
        Next
        If lignes.Count = 0 AndAlso grille.CurrentRow IsNot Nothing AndAlso Not grille.CurrentRow.IsNewRow Then lignes.Add(CType(grille.CurrentRow.DataBoundItem, DataRowView))
        If lignes.Count = 0 Then
            MsgBox("Aucune ligne n'est sélectionnée", MsgBoxStyle.Information, Nothing)
            Return False
        End If
        Try
            ' MaxSeq can return no value for an empty collection; GetValueOrDefault makes that 0,
            ' so numbering starts at 1. Example: with a maximum of 12 and rows whose Seq are 5,
            ' empty and 2, the sort gives empty, 2, 5, and these rows get 13, 14 and 15.
            Dim seq As Integer = Accueil.SequenceTableAdapter.MaxSeq(cible).GetValueOrDefault()
            For Each ligne As DataRowView In lignes.OrderBy(Function(l) If(IsDBNull(l("Seq")), 0, CInt(l("Seq"))))
                seq += 1
                ligne.Row("COL_TYPE") = cible
                ligne.Row("Seq") = seq
            Next
            ' Update saves every pending change in the Monnaie table. The sequence then stores the
            ' last number given, so the next transfer continues after it.
            Accueil.MonnaieTableAdapter.Update(Accueil.MonnaieDBDataSet.Monnaie)
            Accueil.SequenceTableAdapter.MettreAJourSequence(seq, cible)
        Catch ex As Exception
            MsgBox("Le transfert a échoué : " & ex.Message, MsgBoxStyle.Exclamation, Text)
        End Try
        Accueil.AfficherTout()
        MsgBox(lignes.Count.ToString & " fiche(s) transférée(s) vers " & cible, MsgBoxStyle.Information, Text)
        Return True
    End Function
End Class
