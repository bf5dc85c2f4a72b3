' The editor of a list of values (Pays, Devises, Matière, Couleur, Categorie, Etat), as the Serie
' form edits the series: add, edit, delete, save, and delete the values that no record uses.
Public MustInherit Class EditeurListe
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Table names both the DataTable and its value column. Colonne is the column of Monnaie that
    ''' holds these values.
    ''' </summary>
    Private ReadOnly Table As String
    Private ReadOnly Colonne As String
    ''' <summary>
    ''' Each editor fills its own data set, separate from the main form's.
    ''' </summary>
    Friend ReadOnly MonnaieDBDataSet As New MonnaieDBDataSet()
    Friend ReadOnly Adaptateur As MonnaieDBDataSetTableAdapters.LookupTableAdapter
    Friend WithEvents Liste As New BindingSource()
    Friend WithEvents Grille As New DataGridView()
    Friend WithEvents ButtonAjouter As New ToolStripButton("Ajouter")
    Friend WithEvents ButtonSupprimer As New ToolStripButton("Supprimer")
    Friend WithEvents ButtonEnregistrer As New ToolStripButton("Enregistrer")
    Friend WithEvents ButtonNonUtilises As New ToolStripButton("Supprimer les éléments non utilisés")
    ''' <summary>
    ''' True while edits are unsaved. Adding a row or starting a cell edit sets it; a load or a
    ''' successful save clears it.
    ''' </summary>
    Public MODIF_TABLE As Boolean

    ' table: the list; colonne: the column of Monnaie that takes its values.
    Protected Sub New(titre As String, table As String, colonne As String, adaptateur As MonnaieDBDataSetTableAdapters.LookupTableAdapter)
        Me.Table = table
        Me.Colonne = colonne
        Me.Adaptateur = adaptateur
        Text = titre
        StartPosition = FormStartPosition.CenterParent
        ClientSize = New Size(420, 420)
        MinimizeBox = False
        ShowInTaskbar = False
        Liste.DataSource = MonnaieDBDataSet
        Liste.DataMember = table
        Grille.Dock = DockStyle.Fill
        Grille.AutoGenerateColumns = False
        Grille.AllowUserToAddRows = False
        Grille.AllowUserToDeleteRows = False
        Grille.RowHeadersWidth = 24
        ' The single column is bound to the column that bears the table's name, and accepts at
        ' most 50 characters.
        Grille.Columns.Add(New DataGridViewTextBoxColumn() With {.DataPropertyName = table, .HeaderText = titre, .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill, .MaxInputLength = 50})
        Grille.DataSource = Liste
        Dim barre As New ToolStrip()
        barre.Items.AddRange(New ToolStripItem() {ButtonAjouter, ButtonSupprimer, ButtonEnregistrer, New ToolStripSeparator(), ButtonNonUtilises})
        Controls.Add(Grille)
        Controls.Add(barre)
    End Sub

    Private Sub EditeurListe_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        ' The connection string is set at load time, so the adapter uses the database the main
        ' form has open.
        Adaptateur.Connection.ConnectionString = Accueil.CNXSTRING
        Adaptateur.Fill(MonnaieDBDataSet.Tables(Table))
        ButtonEnregistrer.Enabled = False
        MODIF_TABLE = False
    End Sub

    ' True once the changes are in the database; an empty value or one already in the list is
    ' refused.
    Private Function Enregistrer() As Boolean
        ' Ending both edits first puts the value being typed into the DataTable before the check
        ' and the update.
        Grille.EndEdit()
        Liste.EndEdit()
        Try
            For Each ligne As DataRow In MonnaieDBDataSet.Tables(Table).Rows
                ' Deleted rows are skipped because reading a field of a deleted row throws. A
                ' blank or all-space value ends in the same message as any exception from Update.
                If ligne.RowState <> DataRowState.Deleted AndAlso Trim(ligne(Table).ToString) = "" Then Throw New ArgumentException(Table)
            Next
            Adaptateur.Update(MonnaieDBDataSet.Tables(Table))
        Catch ex As Exception
            MsgBox("Valeur vide ou déja existante dans la liste")
            Return False
        End Try
        ButtonEnregistrer.Enabled = False
        MODIF_TABLE = False
        ' Only a successful save tells the main form to reload the list.
        ListeModifiee()
        Return True
    End Function

    ' Sets the main form's flag for this list, so that it reloads it.
    Protected MustOverride Sub ListeModifiee()

    Private Sub ButtonEnregistrer_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonEnregistrer.Click
        Enregistrer()
    End Sub

    Private Sub ButtonAjouter_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonAjouter.Click
        ' Pending changes are saved first; if that save fails, no row is added.
        If MODIF_TABLE AndAlso Not Enregistrer() Then Exit Sub
        ' The new row gets Nothing in its first column and an empty value. Liste.Find then finds
        ' the first row whose value is empty, and that row becomes current.
        Dim ligne As DataRow = MonnaieDBDataSet.Tables(Table).Rows.Add(Nothing, "")
        Liste.Position = Liste.Find(Table, "")
        ' Putting the grid's current cell on that row lets the user type the value straight away.
        Grille.CurrentCell = Grille.Rows(Liste.Position).Cells(0)
        ButtonEnregistrer.Enabled = True
        MODIF_TABLE = True
    End Sub

    Private Sub ButtonSupprimer_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonSupprimer.Click
        If Liste.Current Is Nothing Then Exit Sub
        Dim valeur As String = Trim(CType(Liste.Current, DataRowView)(Table).ToString)
        If MessageBox.Show(String.Format("Désirez-vous supprimer l'élément {0} ?", valeur), "Confirmation", MessageBoxButtons.OKCancel, MessageBoxIcon.Question) <> DialogResult.OK Then Exit Sub
        CType(Liste.Current, DataRowView).Delete()
        ' The deletion is written to the database at once.
        Enregistrer()
    End Sub

    Private Sub Grille_CellBeginEdit(ByVal sender As Object, ByVal e As DataGridViewCellCancelEventArgs) Handles Grille.CellBeginEdit
        ButtonEnregistrer.Enabled = True
        MODIF_TABLE = True
    End Sub

    Private Sub Grille_CellEndEdit(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles Grille.CellEndEdit
        Dim cellule As DataGridViewCell = Grille.Rows(e.RowIndex).Cells(e.ColumnIndex)
        ' Leading and trailing spaces are removed, so " France " becomes "France". The value is
        ' written back only when trimming changes it.
        If TypeOf cellule.Value Is String AndAlso cellule.Value <> Trim(cellule.Value) Then cellule.Value = Trim(cellule.Value)
    End Sub

    Private Sub Grille_DataError(ByVal sender As Object, ByVal e As DataGridViewDataErrorEventArgs) Handles Grille.DataError
        ' Data errors raised by the grid are dropped instead of being thrown.
        e.ThrowException = False
    End Sub

    Private Sub ButtonNonUtilises_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonNonUtilises.Click
        If MODIF_TABLE AndAlso Not Enregistrer() Then Exit Sub
        If MessageBox.Show("Confirmez-vous la suppression des éléments non utilisés ?", "Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Exit Sub
        Dim nb As Integer = 0
        Try
            Using cnx As New OleDb.OleDbConnection(Accueil.CNXSTRING)
                cnx.Open()
                ' Removes every non-empty value that no Monnaie record uses in Colonne. The IS NOT
                ' NULL filter matters: under SQL rules, a NULL in a NOT IN list makes the test
                ' match no row.
                Dim cmd As New OleDb.OleDbCommand("DELETE FROM [" & Table & "] WHERE [" & Table & "] <> '' AND [" & Table & "] NOT IN (SELECT [" & Colonne & "] FROM Monnaie WHERE [" & Colonne & "] IS NOT NULL)", cnx)
                nb = cmd.ExecuteNonQuery()
            End Using
        Catch ex As Exception
        End Try
        If nb > 0 Then
            ' The list is reloaded, and the main form told, only when rows were actually deleted.
            Adaptateur.Fill(MonnaieDBDataSet.Tables(Table))
            ListeModifiee()
            MsgBox(If(nb = 1, "1 élèment a été supprimé", nb & " élèments ont été supprimés"), MsgBoxStyle.Information, "Eléments supprimés")
        Else
            MsgBox("Tous les éléments sont présents dans au moins une collection.", MsgBoxStyle.Information, "Aucun élément supprimé")
        End If
    End Sub

    Private Sub EditeurListe_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        ' The main form reloads its lists whatever was saved.
        Accueil.RechargerListes()
    End Sub

    ' Unsaved changes are offered for saving; a refused save keeps the editor open.
    Private Sub EditeurListe_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        If MODIF_TABLE AndAlso MessageBox.Show("Voulez vous enregistrer les modifications", "Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            ' A failed save cancels the closing. Answering No closes the editor and drops the
            ' changes.
            e.Cancel = Not Enregistrer()
        End If
    End Sub
End Class
