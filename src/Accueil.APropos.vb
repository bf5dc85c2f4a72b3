' About, the publisher's pages, and the evaluation's limits.
Partial Public Class Accueil
    Inherits System.Windows.Forms.Form

    Private Sub ÀproposdeToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ÀproposdeToolStripMenuItem.Click
        Dim licence As String = If(VCOMP OrElse vval(), "version complète", "version d'évaluation")
        MsgBox("Ma Collection de Timbres" & vbCrLf & "Version " & VERSION_COURANTE & vbCrLf & "Licence : " & licence, MsgBoxStyle.Information, "A propos")
    End Sub

    Private Sub DossierBaseDeDonnéesToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles DossierBaseDeDonnéesToolStripMenuItem.Click
        ChangerChemin.ShowDialog()
    End Sub

    Private Sub FAQToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles FAQToolStripMenuItem.Click
        LancerPageWeb("https://" & SUFFIX_URL & "/faq.php")
    End Sub

    Private Sub PictureSite_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PictureSite.Click
        LancerPageWeb("https://" & SUFFIX_URL)
    End Sub

    ' The limit of the registered version without its unlock (STATUTLICENCE 3): the purchase is
    ' offered.
    Sub Showmsgpi()
        If MsgBox("Cette version est limitée à 110 fiches." & vbCrLf & "Pour saisir davantage de fiches, veuillez commander la version complète." & vbCrLf & vbCrLf & "Voulez-vous commander la version complète ?", MsgBoxStyle.YesNo + MsgBoxStyle.Information, "Limite atteinte") = MsgBoxResult.Yes Then
            Commander.ShowDialog()
        End If
    End Sub

    ' Deleting the demonstration collection makes room for the user's own records.
    Sub Proposition_Suppression_CollecDemo()
        Const DEMO As String = "Collection Demo"
        Dim nombre As Integer = Val(MonnaieTableAdapter.CountCollecType(DEMO))
        If nombre = 0 Then Exit Sub
        If MsgBox("La collection de démonstration """ & DEMO & """ contient " & nombre & " fiches." & vbCrLf & "Voulez-vous la vider pour libérer de la place ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Collection de démonstration") <> MsgBoxResult.Yes Then Exit Sub
        Try
            DialogueCollection.Executer("DELETE FROM Monnaie WHERE COL_TYPE = ?", DEMO)
            SequenceTableAdapter.MettreAJourSequence(0, DEMO)
            If String.Equals(NOM_COLLEC_COURANTE, DEMO, StringComparison.OrdinalIgnoreCase) Then
                MonnaieDBDataSet.Monnaie.Clear()
                AfficherTout(False)
            End If
        Catch ex As Exception
        End Try
    End Sub

    ' Asks the publisher's licence server whether this copy is registered; without its answer the
    ' program stays as it is. Runs on its own thread.
    Sub controle_plane()
        Try
            Using client As New System.Net.WebClient()
                Dim reponse As String = client.DownloadString("https://" & SUFFIX_URL & "/licence.php?v=" & Uri.EscapeDataString(VERSION_COURANTE))
                If Trim(reponse) = "OK" Then EnvoyerPHP_async("LICENCE_CONFIRMEE", VERSION_COURANTE)
            End Using
        Catch ex As Exception
        End Try
    End Sub
End Class
