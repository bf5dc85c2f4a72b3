''' <summary>
''' Edits the Serie table in a grid through a typed table adapter. Unsaved work is tracked in
''' MODIF_TABLE and in the save button's Enabled state. Changes are written back on save, add,
''' delete, close and cleanup, and each successful write sets the shared flag
''' Accueil.RECHARGER_SERIE. Every adapter Update or Fill is tried twice: the first exception is
''' swallowed and the call repeated, so only a second failure reaches the outer handler. The cleanup
''' button first saves pending edits, then runs a direct OleDb DELETE of series absent from Monnaie,
''' and reloads the grid only when rows were removed.
''' </summary>
Public Class Serie
    ''' <summary>
    ''' True from the first cell edit or add until a successful save or delete, and FormClosing asks
    ''' to save only while it is True.
    ''' </summary>
    Public MODIF_TABLE As Boolean
    Private Sub serieBindingNavigatorSaveItem_Click(sender As System.Object, e As System.EventArgs) Handles SerieBindingNavigatorSaveItem.Click
        Try
            Me.Validate()
            Me.BindingSourceSerie.EndEdit()
            Try
                ' If this retry also throws, the outer Catch shows the message and leaves the save
                ' button enabled and MODIF_TABLE True, so the edits stay pending.
                Me.SerieTableAdapter.Update(Me.MonnaieDBDataSet.Serie)
            Catch ex As Exception
                Me.SerieTableAdapter.Update(Me.MonnaieDBDataSet.Serie)
            End Try
            Me.SerieBindingNavigatorSaveItem.Enabled = False
            Accueil.RECHARGER_SERIE = True
            MODIF_TABLE = False
        Catch
            MsgBox("Valeur vide ou déja existante dans la liste")
        End Try
    End Sub

    Private Sub serie_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Starts from the incoming value and becomes True only when the chosen save fails, which
        ' keeps the form open with the edits intact.
        Dim Cancel As Boolean = eventArgs.Cancel
        If MODIF_TABLE = True Then
            Dim message As String = String.Format("Voulez vous enregistrer les modifications", "")
            Dim caption As String = "Confirmation"
            Dim result As DialogResult = MessageBox.Show(message, caption, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If result = DialogResult.Yes Then
                Try
                    Me.Validate()
                    Me.BindingSourceSerie.EndEdit()
                    Try
                        Me.SerieTableAdapter.Update(Me.MonnaieDBDataSet.Serie)
                    Catch ex As Exception
                        Me.SerieTableAdapter.Update(Me.MonnaieDBDataSet.Serie)
                    End Try
                    Me.SerieBindingNavigatorSaveItem.Enabled = False
                    Accueil.RECHARGER_SERIE = True
                Catch
                    MsgBox("Valeur vide ou déja existante dans la liste")
                    Cancel = True
                End Try
            Else
                ' On No the edits are committed to the in-memory table but never written to the
                ' database, and the form closes.
                Me.Validate()
                Me.BindingSourceSerie.EndEdit()
            End If
        End If
        Try
            ' Runs on every close, whatever the answer and even after a failed save, and before
            ' Cancel is applied.
            Me.SerieTableAdapter.DeleteSerieNul()
        Catch ex As Exception
            Me.SerieTableAdapter.DeleteSerieNul()
        End Try
        eventArgs.Cancel = Cancel
    End Sub

    Private Sub serie_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.SerieTableAdapter.Connection.ConnectionString = Accueil.CNXSTRING
        Try
            ' Loaded rows are not user edits, so MODIF_TABLE is reset after this fill.
            Me.SerieTableAdapter.FillBySerienotNull(Me.MonnaieDBDataSet.Serie)
        Catch ex As Exception
            Me.SerieTableAdapter.FillBySerienotNull(Me.MonnaieDBDataSet.Serie)
        End Try
        Me.SerieTableAdapter.Dispose()
        MODIF_TABLE = False
    End Sub

    Private Function min(ByVal a As Single, ByVal b As Single) As Single
        ' When a equals b, a is returned.
        If b < a Then Return b Else Return a
    End Function

    Private Sub BindingNavigatorDeleteItem_Click(sender As System.Object, e As System.EventArgs) Handles BindingNavigatorDeleteItem.Click
        ' The empty outer Catch swallows everything, so with no current row, where CurrentRow is
        ' Nothing, the click does nothing.
        Try
            Dim message As String
            Dim valeur As String
            Dim result As DialogResult
            'Récupérer la valeur de la première colonne de la ligne courante
            valeur = Trim(SerieDataGridView.CurrentRow.Cells(0).Value)
            valeur = Trim(valeur)
            message = String.Format("Désirez-vous supprimer l'élément {0} ?", valeur)
            result = MessageBox.Show(message, "Confirmation", MessageBoxButtons.OKCancel, MessageBoxIcon.Question)
            If result = DialogResult.OK Then
                ' RemoveCurrent marks the row deleted in the DataSet, and the following Update
                ' sends the matching DELETE to the database.
                BindingSourceSerie.RemoveCurrent()
                Me.Validate()
                Me.BindingSourceSerie.EndEdit()
                Try
                    Me.SerieTableAdapter.Update(Me.MonnaieDBDataSet.Serie)
                Catch ex As Exception
                    Try
                        Me.SerieTableAdapter.Update(Me.MonnaieDBDataSet.Serie)
                    Catch ex2 As Exception
                        ' After two failed attempts the row is already gone from the grid, but the
                        ' save button and MODIF_TABLE are left as they were, so a later save
                        ' retries the delete.
                        MsgBox("La suppression a échoué : " & ex2.Message, MsgBoxStyle.Exclamation, Text)
                        Exit Sub
                    End Try
                End Try
                Me.SerieBindingNavigatorSaveItem.Enabled = False
                MODIF_TABLE = False
                Accueil.RECHARGER_SERIE = True
            End If
        Catch
        End Try
    End Sub

    Private Sub BindingNavigatorSeparator2_Click(sender As System.Object, e As System.EventArgs) Handles BindingNavigatorSeparator2.Click

    End Sub

    Private Sub serieDataGridView_CellBeginEdit(sender As Object, e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles SerieDataGridView.CellBeginEdit
        ' The first edit of any cell enables saving and arms the prompt in FormClosing.
        Me.SerieBindingNavigatorSaveItem.Enabled = True
        MODIF_TABLE = True
    End Sub

    Private Sub BindingNavigatorAddNewItem_Click(sender As System.Object, e As System.EventArgs) Handles BindingNavigatorAddNewItem.Click
        Try
            Me.Validate()
            Me.BindingSourceSerie.EndEdit()
            Try
                Me.SerieTableAdapter.Update(Me.MonnaieDBDataSet.Serie)
            Catch ex As Exception
                Me.SerieTableAdapter.Update(Me.MonnaieDBDataSet.Serie)
            End Try
            Me.SerieBindingNavigatorSaveItem.Enabled = False
            Accueil.RECHARGER_SERIE = True
            MODIF_TABLE = False
        Catch
            MsgBox("Valeur vide ou déja existante dans la liste")
            Exit Sub
        End Try
        ' Reached only when the pending save succeeded, so the button and flag are set back on for
        ' the row now being added.
        Me.SerieBindingNavigatorSaveItem.Enabled = True
        MODIF_TABLE = True
    End Sub

    Private Sub serieDataGridView_DataError(sender As Object, e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles SerieDataGridView.DataError
        ' Stops the grid from raising its default error dialog when a cell value cannot be
        ' converted or violates a constraint.
        e.ThrowException = False
    End Sub

    Private Sub SerieDataGridView_CellEndEdit(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles SerieDataGridView.CellEndEdit
        Try
            ' Only changed values are rewritten: " Euro " becomes "Euro", while "Euro" is left
            ' alone. Any exception, for example from an empty cell, is ignored.
            If SerieDataGridView.CurrentRow.Cells(0).Value <> Trim(SerieDataGridView.CurrentRow.Cells(0).Value) Then
                SerieDataGridView.CurrentRow.Cells(0).Value = Trim(SerieDataGridView.CurrentRow.Cells(0).Value)
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        Dim nb As Integer = 0
        ' Pending grid edits are written first. The reload after the delete clears the table
        ' (ClearBeforeFill) and would otherwise drop them. A failed save is shown, as the save
        ' button shows it, and nothing is deleted.
        Try
            Me.Validate()
            Me.BindingSourceSerie.EndEdit()
            Try
                Me.SerieTableAdapter.Update(Me.MonnaieDBDataSet.Serie)
            Catch ex As Exception
                Me.SerieTableAdapter.Update(Me.MonnaieDBDataSet.Serie)
            End Try
            Me.SerieBindingNavigatorSaveItem.Enabled = False
            Accueil.RECHARGER_SERIE = True
            MODIF_TABLE = False
        Catch
            MsgBox("Valeur vide ou déja existante dans la liste")
            Exit Sub
        End Try
        ' An empty grid gives nothing to clean up, so no prompt is shown.
        Dim Nbe_Lignes_Grille As Integer = SerieDataGridView.RowCount
        If Nbe_Lignes_Grille = 0 Then
            Exit Sub
        End If

        Dim message As String
        Dim result As DialogResult
        message = String.Format("Confirmez-vous la suppression des éléments non utilisés ?", "")
        result = MessageBox.Show(message, "Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If result = DialogResult.No Then Exit Sub

        Cursor.Current = Cursors.WaitCursor

        ' nb is the number of rows deleted, 0 when every series is in use, or -1 after a failure
        ' that has already been reported.
        nb = Suppression_Elements_Non_Utilises()
        ' The grid is reloaded only when rows were removed. A failed delete gives -1 and has been
        ' shown.
        If nb > 0 Then
            Me.SerieTableAdapter.Connection.ConnectionString = Accueil.CNXSTRING
            Try
                Me.SerieTableAdapter.FillBySerienotNull(Me.MonnaieDBDataSet.Serie)
            Catch ex As Exception
                Me.SerieTableAdapter.FillBySerienotNull(Me.MonnaieDBDataSet.Serie)
            End Try
            Me.SerieTableAdapter.Dispose()

            ' Singular and plural messages: 1 gives "1 élèment", while 3 gives "3 élèments".
            If nb = 1 Then
                MsgBox("1 élèment a été supprimé", MsgBoxStyle.Information, "Elément supprimé")
            Else
                MsgBox(nb & " élèments ont été supprimés", MsgBoxStyle.Information, "Eléments supprimés")
            End If
        ElseIf nb = 0 Then
            ' A result of -1 matches neither branch, so nothing more is shown.
            MsgBox("Tous les éléments sont présents dans au moins une collection.", MsgBoxStyle.Information, "Aucun élément supprimé")
        End If
    End Sub

    Private Function Suppression_Elements_Non_Utilises() As Integer
        Dim nbe As Integer = 0
        Dim CNX As String = Accueil.CNXSTRING
        Dim Cmd As String
        Using cnx_Olecdb As New OleDb.OleDbConnection(CNX)
            'Ouverture de la connexion
            Try
                cnx_Olecdb.Open()
            Catch
                ' The open is retried once, and a second failure is not caught in this function.
                cnx_Olecdb.Open()
            End Try
            'Création de la commande SQL
            Cmd = "DELETE FROM Serie WHERE Serie <> '' AND Serie NOT IN (SELECT Serie FROM Monnaie WHERE Serie IS NOT NULL)"
            ' The IS NOT NULL filter matters because NOT IN over a list containing NULL is never
            ' true: with Monnaie holding A and NULL, no row would be deleted. Rows whose Serie is
            ' an empty string are kept by the <> '' test.
            Using cmd_olecbd As New OleDb.OleDbCommand(Cmd, cnx_Olecdb)
                Try
                    ' ExecuteNonQuery returns the number of rows removed. If it fails, the error is
                    ' shown and nbe is -1.
                    Dim Rows As Integer = cmd_olecbd.ExecuteNonQuery()
                    nbe = Rows
                Catch ex As Exception
                    MsgBox("La suppression a échoué : " & ex.Message, MsgBoxStyle.Exclamation, Text)
                    nbe = -1
                End Try
            End Using
            'Fermeture de la connexion
            cnx_Olecdb.Close()
        End Using
        ' Returns the row count from ExecuteNonQuery, or -1 when the command failed.
        Return nbe
    End Function
End Class
