Imports System.Data.OleDb

' Exchanges with spreadsheets: the imports from Excel and OpenOffice Calc.
Partial Public Class Accueil
    Inherits System.Windows.Forms.Form

    Private Sub ImporterDepuisUnFichierExcelToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ImporterDepuisUnFichierExcelToolStripMenuItem.Click
        ImporterListeDepuisExcel()
    End Sub

    Private Sub ImporterDepuisOpenOfficeCalcToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ImporterDepuisOpenOfficeCalcToolStripMenuItem.Click
        ImporterListeDepuisOffice()
    End Sub

    ' A comment longer than a Text column (255) fails the insert: the column becomes a Memo, as
    ' the comment field allows 4000 characters.
    Sub PasserCommentaireEn4000()
        Try
            Using cnx As New OleDbConnection(CNXSTRING)
                cnx.Open()
                Dim cmd As New OleDbCommand("ALTER TABLE Monnaie ALTER COLUMN Notes MEMO", cnx)
                cmd.ExecuteNonQuery()
            End Using
        Catch ex As Exception
        End Try
    End Sub
End Class
