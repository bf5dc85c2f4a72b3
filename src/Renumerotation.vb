' Renumbers every record of the current collection from 1, in the order of their numbers.
Public Class Renumerotation
    Inherits System.Windows.Forms.Form

    Friend WithEvents ButtonOK As New Button()
    Friend WithEvents ButtonAnnuler As New Button()

    Public Sub New()
        MiseEnPage(Me, "Tout renuméroter", 340, 100)
        Controls.Add(New Label() With {.Location = New Point(10, 10), .Size = New Size(320, 40), .Text = "Les fiches de la collection courante vont être renumérotées à partir de 1, dans l'ordre de leurs numéros."})
        BoutonsOKAnnuler(Me, ButtonOK, ButtonAnnuler, 64)
    End Sub

    Private Sub ButtonOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonOK.Click
        ' Runs before the adapter below reads the collection from the database, so whatever this
        ' save writes is renumbered with the rest.
        Accueil.SaveEnregistrement()
        Try
            Dim n As Integer = ToutRenumeroter(Accueil.CNXSTRING, Accueil.NOM_COLLEC_COURANTE)
            ' Skipped when ToutRenumeroter throws, so the collection's sequence only moves to n,
            ' the last number given, after the new numbers are written.
            Accueil.SequenceTableAdapter.MettreAJourSequence(n, Accueil.NOM_COLLEC_COURANTE)
        Catch ex As Exception
            MsgBox("La renumérotation a échoué : " & ex.Message, MsgBoxStyle.Exclamation, Text)
        End Try
        ' Runs whether the renumbering succeeded or failed, and the dialog closes with OK in both
        ' cases.
        Accueil.AfficherTout()
        DialogResult = DialogResult.OK
        Close()
    End Sub

    ' Returns the number of records, which is also the last number given.
    Public Shared Function ToutRenumeroter(connexion As String, collection As String) As Integer
        Dim ds As New MonnaieDBDataSet()
        Dim adaptateur As New MonnaieDBDataSetTableAdapters.MonnaieTableAdapter()
        adaptateur.Connection.ConnectionString = connexion
        adaptateur.FillByCOLLECTYPE(ds.Monnaie, collection)
        Dim n As Integer = 0
        ' An empty filter keeps every row, and the sort on Seq gives them in their current order,
        ' rows whose Seq is null first; numbers 3, 7, 8 become 1, 2, 3.
        For Each ligne As DataRow In ds.Monnaie.Select("", "Seq")
            n += 1
            ' A row already at its rank is not touched, so it stays unchanged and Update below
            ' writes only the rows whose number moved.
            If IsDBNull(ligne("Seq")) OrElse CInt(ligne("Seq")) <> n Then ligne("Seq") = n
        Next
        adaptateur.Update(ds.Monnaie)
        Return n
    End Function
End Class
