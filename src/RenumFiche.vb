' Gives the current record another number in its collection: the records between the old and
' the new number shift by one, so that no number is used twice.
Public Class RenumFiche
    Inherits System.Windows.Forms.Form

    Friend WithEvents NumeroNouveau As New NumericUpDown()
    Friend WithEvents ButtonOK As New Button()
    Friend WithEvents ButtonAnnuler As New Button()
    Friend LabelActuel As New Label()

    Public Sub New()
        MiseEnPage(Me, "Renuméroter la fiche", 300, 110)
        LabelActuel.SetBounds(10, 10, 280, 20)
        Controls.Add(New Label() With {.Text = "Nouveau numéro :", .Location = New Point(10, 42), .AutoSize = True})
        NumeroNouveau.SetBounds(130, 40, 100, 22)
        Controls.AddRange(New Control() {LabelActuel, NumeroNouveau})
        BoutonsOKAnnuler(Me, ButtonOK, ButtonAnnuler, 76)
    End Sub

    Private ReadOnly Property NumeroActuel As Integer
        Get
            ' The number comes from the main form's ID box. Val gives 0 for empty or non-numeric
            ' text.
            Return Val(Accueil.IDTextBox.Text)
        End Get
    End Property

    Private Sub RenumFiche_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        Accueil.SaveEnregistrement()
        ' The value that ScalarQuery returns for the current collection is read as the last
        ' number.
        Dim dernier As Integer = Val(Accueil.MonnaieTableAdapter.ScalarQuery(Accueil.NOM_COLLEC_COURANTE))
        LabelActuel.Text = "Numéro actuel : " & NumeroActuel.ToString & " (dernier : " & dernier.ToString & ")"
        NumeroNouveau.Minimum = 1
        ' The new number is kept between 1 and the last number; with no records the range is 1 to
        ' 1. For example, a current number of 7 with a last number of 5 shows 5.
        NumeroNouveau.Maximum = Math.Max(1, dernier)
        NumeroNouveau.Value = Math.Min(Math.Max(1, NumeroActuel), NumeroNouveau.Maximum)
    End Sub

    Private Sub ButtonOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonOK.Click
        Dim ancien As Integer = NumeroActuel
        Dim nouveau As Integer = CInt(NumeroNouveau.Value)
        ' A number below 1 means no record is selected, so nothing changes.
        If ancien < 1 Then
            MsgBox("Aucune fiche n'est sélectionnée.", MsgBoxStyle.Information, Text)
            Exit Sub
        End If
        ' The list is reloaded and shown on the new number even when the number did not change.
        If nouveau <> ancien Then Renumeroter(Accueil.CNXSTRING, Accueil.NOM_COLLEC_COURANTE, ancien, nouveau)
        Accueil.AfficherTout(False)
        Accueil.NaviguerVersFiche(nouveau)
        DialogResult = DialogResult.OK
        Close()
    End Sub

    ' The record leaves its number for 0, the others between the two numbers shift towards the
    ' old one, and the record takes the new number.
    Public Shared Sub Renumeroter(connexion As String, collection As String, ancien As Integer, nouveau As Integer)
        Using cnx As New OleDb.OleDbConnection(connexion)
            cnx.Open()
            Dim commandes As New List(Of OleDb.OleDbCommand)
            ' Seq 0 serves as a parking number, so this order relies on no other record of the
            ' collection having Seq 0. From 5 to 2: record 5 goes to 0, records 2 to 4 become 3 to
            ' 5, then record 0 becomes 2. From 2 to 5: record 2 goes to 0, records 3 to 5 become 2
            ' to 4, then record 0 becomes 5.
            commandes.Add(Commande("UPDATE Monnaie SET Seq = 0 WHERE COL_TYPE = ? AND Seq = ?", cnx, collection, ancien))
            If nouveau < ancien Then
                commandes.Add(Commande("UPDATE Monnaie SET Seq = Seq + 1 WHERE COL_TYPE = ? AND Seq >= ? AND Seq < ?", cnx, collection, nouveau, ancien))
            Else
                commandes.Add(Commande("UPDATE Monnaie SET Seq = Seq - 1 WHERE COL_TYPE = ? AND Seq > ? AND Seq <= ?", cnx, collection, ancien, nouveau))
            End If
            ' Here the number comes before the collection, to match the order of the ? marks.
            commandes.Add(Commande("UPDATE Monnaie SET Seq = ? WHERE COL_TYPE = ? AND Seq = 0", cnx, nouveau, collection))
            For Each c As OleDb.OleDbCommand In commandes
                c.ExecuteNonQuery()
            Next
        End Using
    End Sub

    ''' <summary>
    ''' OleDb binds parameters by position, not by name, so the values must follow the order of the
    ''' ? marks in the SQL.
    ''' </summary>
    Friend Shared Function Commande(sql As String, cnx As OleDb.OleDbConnection, ParamArray valeurs() As Object) As OleDb.OleDbCommand
        Dim c As New OleDb.OleDbCommand(sql, cnx)
        For Each v As Object In valeurs
            c.Parameters.AddWithValue("?", v)
        Next
        Return c
    End Function
End Class
