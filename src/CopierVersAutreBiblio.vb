' Moves the selected records (or the current one) into another collection, where they take the
' next numbers.
Public Class CopierVersAutreBiblio
    Inherits System.Windows.Forms.Form

    Friend WithEvents ListeCollections As New ListBox()
    Friend WithEvents ButtonOK As New Button()
    Friend WithEvents ButtonAnnuler As New Button()

    Public Sub New()
        Text = "Transférer vers une autre collection"
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterParent
        MaximizeBox = False
        MinimizeBox = False
        ClientSize = New Size(320, 250)
        Controls.Add(New Label() With {.Text = "Collection de destination :", .Location = New Point(10, 10), .AutoSize = True})
        ListeCollections.SetBounds(10, 32, 300, 170)
        ButtonOK.SetBounds(140, 214, 80, 26)
        ButtonOK.Text = "OK"
        ButtonAnnuler.SetBounds(230, 214, 80, 26)
        ButtonAnnuler.Text = "Annuler"
        ButtonAnnuler.DialogResult = DialogResult.Cancel
        Controls.AddRange(New Control() {ListeCollections, ButtonOK, ButtonAnnuler})
        AcceptButton = ButtonOK
        CancelButton = ButtonAnnuler
    End Sub

    Private Sub CopierVersAutreBiblio_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        ListeCollections.Items.Clear()
        Try
            Accueil.SequenceTableAdapter.Fill(Accueil.MonnaieDBDataSet.Sequence)
            For Each ligne As DataRow In Accueil.MonnaieDBDataSet.Sequence.Rows
                Dim nom As String = ligne("COL_TYPE").ToString
                If nom <> "" AndAlso Not String.Equals(nom, Accueil.NOM_COLLEC_COURANTE, StringComparison.OrdinalIgnoreCase) Then ListeCollections.Items.Add(nom)
            Next
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ButtonOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonOK.Click
        If ListeCollections.SelectedItem Is Nothing Then
            MsgBox("Veuillez choisir la collection de destination.", MsgBoxStyle.Information, Text)
            Exit Sub
        End If
        Dim cible As String = ListeCollections.SelectedItem.ToString
        Dim grille As DataGridView = Accueil.MonnaieDataGridView
        Accueil.SaveEnregistrement()
        Dim lignes As New List(Of DataRowView)
        For Each ligne As DataGridViewRow In grille.SelectedRows
            If Not ligne.IsNewRow Then lignes.Add(CType(ligne.DataBoundItem, DataRowView))
        Next
        If lignes.Count = 0 AndAlso grille.CurrentRow IsNot Nothing AndAlso Not grille.CurrentRow.IsNewRow Then lignes.Add(CType(grille.CurrentRow.DataBoundItem, DataRowView))
        If lignes.Count = 0 Then
            MsgBox("Aucune ligne n'est sélectionnée", MsgBoxStyle.Information, Nothing)
            Exit Sub
        End If
        Try
            Dim seq As Integer = Accueil.SequenceTableAdapter.MaxSeq(cible).GetValueOrDefault()
            For Each ligne As DataRowView In lignes.OrderBy(Function(l) If(IsDBNull(l("Seq")), 0, CInt(l("Seq"))))
                seq += 1
                ligne.Row("COL_TYPE") = cible
                ligne.Row("Seq") = seq
            Next
            Accueil.MonnaieTableAdapter.Update(Accueil.MonnaieDBDataSet.Monnaie)
            Accueil.SequenceTableAdapter.MettreAJourSequence(seq, cible)
        Catch ex As Exception
            MsgBox("Le transfert a échoué : " & ex.Message, MsgBoxStyle.Exclamation, Text)
        End Try
        Accueil.AfficherTout()
        Accueil.maj_total()
        MsgBox(lignes.Count.ToString & " fiche(s) transférée(s) vers " & cible, MsgBoxStyle.Information, Text)
        DialogResult = DialogResult.OK
        Close()
    End Sub
End Class
