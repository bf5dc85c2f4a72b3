' Duplicates, deletes and reloads the records shown in the Accueil grid, and wires several toolbar
' and menu items to other forms. Copying reads each field of every selected row from the grid
' cells, fetches that row's stored image through lireImage, and inserts a new Monnaie row numbered
' from the sequence table, which is written back after each insert. Deletion removes the bound
' items through MonnaieBindingSource and pushes the change with the table adapter. AfficherTout
' reloads the current collection sorted by Num and returns to the previous record through
' NaviguerVersFiche, and copying relies on that order to find and select its new rows. A last
' routine builds a message from local settings and status values and hands it to SendMail.
Imports System.Data.OleDb
Imports System.Net.Mail
Partial Public Class Accueil
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies the selected grid rows into new records of the current collection. One selected row
    ''' is handed to copier_fiche, and none only shows a message. Several rows are copied here, one
    ''' INSERT per row, each on its own connection. Afterwards the grid is reloaded and the new rows
    ''' are selected.
    ''' </summary>
    Private Sub copier_fiche_multiple()
        ' The collection name is captured once, so every copy in this run goes to the same
        ' collection and uses the same sequence entry.
        Dim MemCollec As String = NOM_COLLEC_COURANTE
        Dim j As Integer
        Dim SEQ As Integer
        Dim i As Integer
        Dim NUMSOURCE As Integer
        Dim Ar_particularite As String
        Dim Ar_LA, Ar_LI, Ar_CO As String
        Ar_LA = ""
        Ar_LI = ""
        Ar_CO = ""

        Dim Ar_TOTALECOLLECBIS As Integer = 0
        Dim Ar_TOTALECOLLECNEUF As Boolean
        Dim Ar_TOTALECOLLECNC As Boolean
        Dim Ar_QTITENCBIS As Integer
        Dim Ar_TOTALECOLLECO As Boolean
        Dim Ar_QTITEOBIS As Integer

        Dim Ar_PRIXNEUFBIS As String = ""
        Dim Ar_PRIXNCBIS As String = ""
        Dim Ar_PRIXOBIS As String = ""
        Dim Ar_COTENEUFBIS As String = ""
        Dim Ar_COTENCBIS As String = ""
        Dim Ar_COTEOBIS As String = ""

        Dim Ar_POSSESSION_BOB As Boolean
        Dim Ar_POSSESSIONBIS As Integer
        Dim Ar_DOUBLEBIS As Integer

        Dim Ar_PERCEEBIS_BOB As Boolean

        Dim Ar_valfaciale, Ar_pays, Ar_categorie, Ar_dentelure, Ar_graveur, Ar_epoque, Ar_serie, Ar_devise, Ar_annee As String
        Dim Ar_theme, Ar_etat, Ar_classeur, Ar_lien, Ar_quantite, Ar_notes, Ar_couleur As String
        Dim Ar_DATE_ACQUI_BOB As Boolean
        Dim Ar_date_acqui As String
        'if there are any cells selected, select the respective rows
        For i = 0 To MonnaieDataGridView.RowCount - 1
            For j = 0 To MonnaieDataGridView.ColumnCount - 1
                If MonnaieDataGridView.Rows(i).Cells(j).Selected Then
                    MonnaieDataGridView.Rows(i).Selected = True
                    ' Exit For leaves only the inner column loop, so the outer loop still checks
                    ' every row.
                    Exit For
                End If
            Next
        Next

        Dim N As Integer
        N = MonnaieDataGridView.SelectedRows.Count
        ' The record cap applies only when the category tag is "0" or STATUTLICENCE is 1, and it
        ' runs before the empty-selection check. If the count query fails twice, NbEnreg stays 0
        ' and only N is tested.
        If ComboBoxCategorie.Tag = "0" Or STATUTLICENCE = 1 Then
            Dim NbEnreg As Integer
            Try
                NbEnreg = MonnaieTableAdapter.CountDeMonnaie()
            Catch ex As Exception
                Try
                    NbEnreg = MonnaieTableAdapter.CountDeMonnaie()
                Catch ex2 As Exception
                End Try
            End Try
            ' For example, 58 existing records and 4 selected rows give 62, which is over 61. The
            ' message is shown, the Commander dialog opens only on Yes, and nothing is copied
            ' either way.
            If NbEnreg + N > 61 Then
                Dim R As String
                R = MsgBox(PrintSc("CT n^nt`bf ]'érbchYmepe Xkm hjd\lé^ ao ebe[nf [X ^b_i\f.") + vbCrLf + vbCrLf + PrintSc("Gbmk aocXn^n d\gl^ hjd\lZpjfa, nhqt [Xn^v bZ[]mas cT n^nt`bf \kng_èl^ `peg d^ jpdUj^ `f ]\[aat \fl bhm``amé.") + vbCrLf + vbCrLf + PrintSc("Jbma]jkXr-okvj T[aau\e dZ rfifahj df`heèpf dTagpfeTfm ?"), MsgBoxStyle.YesNo, PrintSc("MXjlepe W'énZhvXgahj"))
                If R = vbYes Then
                    Commander.ShowDialog()
                End If
                Exit Sub
            End If
        End If
        If N = 0 Then
            MsgBox("Aucune ligne n'est sélectionnée", MsgBoxStyle.Information, Nothing)
            Exit Sub
        End If
        If N = 1 Then
            copier_fiche()
            Exit Sub
        ElseIf N > 1 Then
            Dim x As String
            x = ""
            ' Past 250 rows, the confirmation adds a note that the copy may take several minutes.
            ' The wait cursor is set only after the user confirms.
            If N > 250 Then x = vbNewLine & vbNewLine & "La copie de " & N.ToString & " fiches peut prendre plusieurs minutes"
            Dim R As String
            R = MsgBox("Confirmez-vous la duplication des " & N.ToString & " fiches sélectionnées ?" & x, MsgBoxStyle.YesNo, "DUPLICATION DE  " & N.ToString & "  FICHES")
            If R = vbNo Then
                Exit Sub
            Else
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            End If
        End If

        'attribution des seq de fiches a creer
        Try
            ' MaxSeq is tried twice. A second failure is not caught here and ends the copy before
            ' any insert is made.
            SEQ = SequenceTableAdapter.MaxSeq(MemCollec)
        Catch ex As Exception
            SEQ = SequenceTableAdapter.MaxSeq(MemCollec)
        End Try
        ' NumGenere is the number of the first copy made. For example, with MaxSeq 120 and three
        ' rows, the copies get 121, 122 and 123, and NumGenere is 121. It is used after the reload
        ' to find where the new rows start.
        Dim NumGenere As Integer = SEQ + 1

        j = 0
        ' The selection is walked from its last index down to 0, and each row receives the next
        ' SEQ value.
        For i3 = (N - 1) To 0 Step -1
            SEQ = SEQ + 1
            ' The source Num and Particularité identify the record whose image lireImage must read
            ' back. The image is not held in the grid cells.
            NUMSOURCE = Val(MonnaieDataGridView.SelectedRows.Item(i3).Cells("Num").Value.ToString)
            Ar_particularite = MonnaieDataGridView.SelectedRows.Item(i3).Cells("Particularité").Value.ToString

            Ar_pays = MonnaieDataGridView.SelectedRows.Item(i3).Cells("NamePays").Value.ToString
            Ar_categorie = MonnaieDataGridView.SelectedRows.Item(i3).Cells("Categorie").Value.ToString

            Ar_graveur = MonnaieDataGridView.SelectedRows.Item(i3).Cells("Graveur").Value.ToString
            Ar_epoque = MonnaieDataGridView.SelectedRows.Item(i3).Cells("Epoque").Value.ToString
            Ar_serie = MonnaieDataGridView.SelectedRows.Item(i3).Cells("Serie_timbre").Value.ToString
            Ar_devise = MonnaieDataGridView.SelectedRows.Item(i3).Cells("NameDevise").Value.ToString
            Ar_dentelure = MonnaieDataGridView.SelectedRows.Item(i3).Cells("Poid").Value.ToString

            Ar_valfaciale = MonnaieDataGridView.SelectedRows.Item(i3).Cells("DataGridViewTextBoxColumn1").Value.ToString
            Ar_annee = MonnaieDataGridView.SelectedRows.Item(i3).Cells("NameAnnee").Value.ToString
            Ar_theme = MonnaieDataGridView.SelectedRows.Item(i3).Cells("NAmeMatiere").Value.ToString
            Ar_etat = MonnaieDataGridView.SelectedRows.Item(i3).Cells("Etat").Value.ToString
            Ar_classeur = MonnaieDataGridView.SelectedRows.Item(i3).Cells("Classeur").Value.ToString
            Ar_lien = MonnaieDataGridView.SelectedRows.Item(i3).Cells("Lien").Value.ToString
            Ar_notes = MonnaieDataGridView.SelectedRows.Item(i3).Cells("Notes").Value.ToString
            Ar_quantite = MonnaieDataGridView.SelectedRows.Item(i3).Cells("NbTirage").Value.ToString
            Ar_couleur = MonnaieDataGridView.SelectedRows.Item(i3).Cells("Diametre").Value.ToString

            Ar_LA = MonnaieDataGridView.SelectedRows.Item(i3).Cells("Page").Value.ToString
            Ar_LI = MonnaieDataGridView.SelectedRows.Item(i3).Cells("Rangee").Value.ToString
            Ar_CO = MonnaieDataGridView.SelectedRows.Item(i3).Cells("Position").Value.ToString


            ' An empty NameQuantite cell is stored as NULL, not 0. The same presence flag is used
            ' for QtiteNC, QtiteO and DateAcquisition, and is tested again when the parameters are
            ' bound.
            Ar_TOTALECOLLECNEUF = MonnaieDataGridView.SelectedRows.Item(i3).Cells("NameQuantite").Value.ToString.Length > 0

            If Ar_TOTALECOLLECNEUF Then
                Ar_TOTALECOLLECBIS = MonnaieDataGridView.SelectedRows.Item(i3).Cells("NameQuantite").Value 'enregistrer comme etat tout neuf
            End If
            Ar_TOTALECOLLECNC = MonnaieDataGridView.SelectedRows.Item(i3).Cells("QtiteNC").Value.ToString.Length > 0

            If Ar_TOTALECOLLECNC Then
                Ar_QTITENCBIS = MonnaieDataGridView.SelectedRows.Item(i3).Cells("QtiteNC").Value
            End If
            Ar_TOTALECOLLECO = MonnaieDataGridView.SelectedRows.Item(i3).Cells("QtiteO").Value.ToString.Length > 0

            If Ar_TOTALECOLLECO Then
                Ar_QTITEOBIS = MonnaieDataGridView.SelectedRows.Item(i3).Cells("QtiteO").Value 'enregistrer comme etat Vg
            End If

            Ar_PRIXNEUFBIS = MonnaieDataGridView.SelectedRows.Item(i3).Cells("PrixAchat").Value.ToString
            Ar_PRIXNCBIS = MonnaieDataGridView.SelectedRows.Item(i3).Cells("PrixAchatNC").Value.ToString
            Ar_PRIXOBIS = MonnaieDataGridView.SelectedRows.Item(i3).Cells("PrixAchatO").Value.ToString

            Ar_COTENEUFBIS = MonnaieDataGridView.SelectedRows.Item(i3).Cells("DataGridViewTextBoxColumn2").Value.ToString
            Ar_COTENCBIS = MonnaieDataGridView.SelectedRows.Item(i3).Cells("DataGridViewTextBoxColumn3").Value.ToString
            Ar_COTEOBIS = MonnaieDataGridView.SelectedRows.Item(i3).Cells("DataGridViewTextBoxColumn4").Value.ToString

            Ar_DATE_ACQUI_BOB = MonnaieDataGridView.SelectedRows.Item(i3).Cells("DateAcquisition").Value.ToString.Length > 0
            If Ar_DATE_ACQUI_BOB Then
                Ar_date_acqui = MonnaieDataGridView.SelectedRows.Item(i3).Cells("DateAcquisition").Value.ToString
            End If

            ' Possession and Percee fall back to 0 when their cell is empty, so unlike the
            ' quantities they are never inserted as NULL.
            Ar_POSSESSION_BOB = MonnaieDataGridView.SelectedRows.Item(i3).Cells("NamePossession").Value.ToString.Length > 0
            If Ar_POSSESSION_BOB Then 'possession double
                Ar_POSSESSIONBIS = MonnaieDataGridView.SelectedRows.Item(i3).Cells("NamePossession").Value.ToString
            Else
                Ar_POSSESSIONBIS = 0
            End If
            Ar_PERCEEBIS_BOB = MonnaieDataGridView.SelectedRows.Item(i3).Cells("Percee").Value.ToString.Length > 0
            If Ar_PERCEEBIS_BOB Then 'doublé
                Ar_DOUBLEBIS = MonnaieDataGridView.SelectedRows.Item(i3).Cells("Percee").Value.ToString
            Else
                Ar_DOUBLEBIS = 0
            End If
            'recup image
            Dim bytImage() As Byte
            bytImage = lireImage(NUMSOURCE, Ar_particularite, MemCollec)
            ' A failure anywhere in this block, including a second failed execute, skips only this
            ' row. j is not incremented, and the loop moves on to the next row.
            Try
                'On copie cette image dans la nouvelle fiche créée
                Dim CNX As New OleDbConnection(CNXSTRING)
                Try
                    CNX.Open()
                Catch eee As Exception
                    CNX.Open()
                End Try
                Dim MySQL As String
                MySQL = "INSERT INTO Monnaie (Seq," _
                                        & "COL_TYPE,Particularite,Pays,Epoque,Serie,Devises,Graveur,Categorie," _
                                        & "Poid,[Val faciale],Année, Matière, Etat,PrixAchat,PrixAchatNC,PrixAchatO,Qtite,QtiteNC,QtiteO,[Valeur estimée],[Valeur estiméeNC],[Valeur estiméeO],Classeur,Lien,Notes," _
                                        & " Page, Rangee,[Position], Possession, " _
                                        & "Percee, NbTirage,Diametre,DateAcquisition, Avers) " _
                                        & "VALUES (@NumAcopier,@CollecCible,@Particularite,@Pays,@TypePoste,@Serie,@ModeImpression,@Auteur,@Status,@Dentelure,@ValFaciale,@Annee, @Theme,@Qualite,@PrixNeuf, @PrixNeufC,@PrixNeuO,@QtiteNeuf,@QtiteC,@QtiteO,@CoteNeuf,@CoteNeufNC,@CoteNeufO,@Classeur,@Lien,@Notes,@Page,@Rangee,@Position,@Possession,@Double,@NumCatalogue,@Couleur,@DateAcquisition,@Image)"
                ' OleDb binds parameters by position, not by name. The AddWithValue calls must
                ' keep the order of the VALUES list, even where a parameter name differs from its
                ' column, as with @TypePoste for Epoque.
                Dim Cmd As New OleDbCommand(MySQL, CNX)
                Cmd.Parameters.AddWithValue("@NumAcopier", SEQ)
                Cmd.Parameters.AddWithValue("@CollecCible", MemCollec)
                Cmd.Parameters.AddWithValue("@Particularite", Ar_particularite)

                Cmd.Parameters.AddWithValue("@Pays", Ar_pays)
                Cmd.Parameters.AddWithValue("@TypePoste", Ar_epoque)
                Cmd.Parameters.AddWithValue("@Serie", Ar_serie)
                Cmd.Parameters.AddWithValue("@ModeImpression", Ar_devise)
                Cmd.Parameters.AddWithValue("@Auteur", Ar_graveur)
                Cmd.Parameters.AddWithValue("@Status", Ar_categorie)
                Cmd.Parameters.AddWithValue("@Dentelure", Ar_dentelure)

                Cmd.Parameters.AddWithValue("@ValFaciale", Ar_valfaciale)
                Cmd.Parameters.AddWithValue("@Annee", Ar_annee)
                Cmd.Parameters.AddWithValue("@Theme", Ar_theme)
                Cmd.Parameters.AddWithValue("@Qualite", Ar_etat)

                Cmd.Parameters.AddWithValue("@PrixNeuf", Ar_PRIXNEUFBIS)
                Cmd.Parameters.AddWithValue("@PrixNeufC", Ar_PRIXNCBIS)
                Cmd.Parameters.AddWithValue("@PrixNeufO", Ar_PRIXOBIS)

                If Ar_TOTALECOLLECNEUF = True Then
                    Cmd.Parameters.AddWithValue("@QtiteNeuf", Ar_TOTALECOLLECBIS)
                Else
                    Cmd.Parameters.AddWithValue("@QtiteNeuf", DBNull.Value)
                End If
                If Ar_TOTALECOLLECNC = True Then
                    Cmd.Parameters.AddWithValue("@QtiteC", Ar_QTITENCBIS)
                Else
                    Cmd.Parameters.AddWithValue("@QtiteC", DBNull.Value)
                End If
                If Ar_TOTALECOLLECO = True Then
                    Cmd.Parameters.AddWithValue("@QtiteO", Ar_QTITEOBIS)
                Else
                    Cmd.Parameters.AddWithValue("@QtiteO", DBNull.Value)
                End If

                Cmd.Parameters.AddWithValue("@CoteNeuf", Ar_COTENEUFBIS)
                Cmd.Parameters.AddWithValue("@CoteNeufC", Ar_COTENCBIS)
                Cmd.Parameters.AddWithValue("@CoteNeufO", Ar_COTEOBIS)

                Cmd.Parameters.AddWithValue("@Classeur", Ar_classeur)
                Cmd.Parameters.AddWithValue("@Lien", Ar_lien)
                Cmd.Parameters.AddWithValue("@Notes", Ar_notes)

                Cmd.Parameters.AddWithValue("@Page", Ar_LA)
                Cmd.Parameters.AddWithValue("@Rangee", Ar_LI)
                Cmd.Parameters.AddWithValue("@Position", Ar_CO)
                Cmd.Parameters.AddWithValue("@Possession", Ar_POSSESSIONBIS)
                Cmd.Parameters.AddWithValue("@Double", Ar_DOUBLEBIS)
                Cmd.Parameters.AddWithValue("@NumCatalogue", Ar_quantite)
                Cmd.Parameters.AddWithValue("@Couleur", Ar_couleur)
                If Ar_DATE_ACQUI_BOB Then
                    Cmd.Parameters.AddWithValue("@DateAcquisition", Ar_date_acqui)
                Else
                    Cmd.Parameters.AddWithValue("@DateAcquisition", DBNull.Value)
                End If
                ' A missing or zero-length image is stored as NULL in Avers rather than as an
                ' empty binary value.
                If bytImage IsNot Nothing AndAlso bytImage.Length > 0 Then
                    Cmd.Parameters.AddWithValue("@Image", bytImage)
                Else
                    Cmd.Parameters.AddWithValue("@Image", DBNull.Value)
                End If
                ' The insert is retried once. The connection is closed in Finally whether or not
                ' the retry succeeds.
                Try
                    Cmd.ExecuteNonQuery()
                Catch ex As Exception
                    Cmd.ExecuteNonQuery()
                Finally
                    CNX.Close()
                End Try
                'enregistrer valeur de la seq
                Try
                    ' The sequence is saved after each successful insert, so rows copied before a
                    ' later failure keep their numbers.
                    SequenceTableAdapter.MettreAJourSequence(SEQ, MemCollec)
                Catch ex As Exception
                    Try
                        SequenceTableAdapter.MettreAJourSequence(SEQ, MemCollec)
                    Catch exx As Exception
                    End Try
                End Try
                j = j + 1
            Catch erreur As Exception

            End Try
        Next
        ' AfficherTout refills the grid sorted by Num ascending, so the new records, which carry
        ' the highest numbers, sit at the bottom.
        AfficherTout()
        MonnaieDataGridView.ClearSelection()

        'se deplacer vers les nouvelles fiches
        Dim premiereNouvelleLigne As Integer = Nothing
        ' The grid is scanned from the bottom because the new rows are last, which finds NumGenere
        ' after few comparisons.
        For i3 = MonnaieDataGridView.Rows.Count - 1 To 0 Step -1

            Dim row As System.Windows.Forms.DataGridViewRow
            row = MonnaieDataGridView.Rows(i3)
            If row.Cells("Num").Value IsNot Nothing AndAlso row.Cells("Num").Value = NumGenere Then
                MonnaieDataGridView.FirstDisplayedScrollingRowIndex = row.Index
                premiereNouvelleLigne = row.Index
                Exit For
            End If
        Next
        ' If no row with NumGenere is found, premiereNouvelleLigne stays 0 and every row is selected. Otherwise this
        ' relies on the new records sitting last once the grid is sorted by Num.
        For i3 = premiereNouvelleLigne To MonnaieDataGridView.Rows.Count - 1
            ' Selecting the first cell of each new row marks the copies for the user, from
            ' NumGenere to the end of the grid.
            MonnaieDataGridView.Rows(i3).Cells(0).Selected = True
        Next

        ' j counts only the inserts that completed, so the message can report fewer rows than were
        ' selected.
        If j = 1 Then
            MsgBox("1 ligne dupliquée avec succès")
        Else
            MsgBox(j.ToString & " lignes dupliquées avec succès")
        End If
    End Sub

    ''' <summary>
    ''' Returns the Avers bytes of the record that matches the number, title and collection, or
    ''' Nothing. Nothing covers a NULL image, no matching row, or any error, because every exception
    ''' is swallowed.
    ''' </summary>
    Private Function lireImage(ByVal Seq As Integer, ByVal Titre As String, collec As String) As Byte()

        ' renvoie une image stockée dans la base de données
        '	Seq : numéro de la fiche, Titre : titre de l'image, coll : nom de la base Access
        Dim image As Byte() = Nothing
        Dim cnx As New OleDbConnection
        cnx.ConnectionString = CNXSTRING
        Dim cmd1 As New OleDbCommand()
        Dim cmd2 As New OleDbCommand()
        Dim reader As OleDbDataReader
        Try
            ' The title is compared with LIKE, where brackets and caret have pattern meaning. Each
            ' of these characters is turned into %, which then matches any run of characters in
            ' that position.
            Titre = Replace(Titre, "[", "%")
            Titre = Replace(Titre, "]", "%")
            Titre = Replace(Titre, "^", "%")

            Try
                cnx.Open()
            Catch ex As Exception
                cnx.Open()
            End Try
            cmd1.Connection = cnx
            cmd1.CommandType = CommandType.Text
            cmd1.CommandText = "SELECT Avers FROM Monnaie where Seq like @Seq AND Particularite like @Titre  AND COL_TYPE like @Collec;"
            ' Seq is passed as text and compared with LIKE, so a number is matched as a string
            ' pattern rather than as an integer.
            cmd1.Parameters.AddWithValue("@Seq", CStr(Seq))
            cmd1.Parameters.AddWithValue("@Titre", Titre)
            cmd1.Parameters.AddWithValue("@Collec", collec)
            reader = cmd1.ExecuteReader()
            ' When no row matches, Read returns False and the next access to reader throws. The
            ' Catch turns this into a Nothing result.
            reader.Read()
            If Not reader("Avers").Equals(DBNull.Value) Then
                image = reader("Avers")
            End If
        Catch ex As Exception
        End Try
        cnx.Close()
        ' The reader is closed inside its own Try because it is never assigned when opening or
        ' executing fails first.
        Try
            reader.Close()
        Catch ex As Exception
        End Try

        Return image
    End Function

    Private Sub ToolStripButton6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton6.Click
        ' The recap form opens only when ControlEvalTropdeFiches does not report too many records.
        ' Pending edits are saved first, so the recap sees them.
        If ControlEvalTropdeFiches() = True Then Exit Sub
        SaveEnregistrement()
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        FrmRecap = Recap
        FrmRecap.Show()

        ' A minimized recap window is maximized, and one already open is brought to the front, so
        ' repeated clicks reuse the same form.
        If FrmRecap.WindowState = FormWindowState.Minimized Then
            FrmRecap.WindowState = FormWindowState.Maximized
        Else
            FrmRecap.BringToFront()
        End If

    End Sub

    Private Sub ToolStripButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SaveEnregistrement()
        FiltreSimples.ShowDialog()
    End Sub

    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click

    End Sub

    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        Options.ShowDialog()
    End Sub

    Private Sub ToolStripSplitButton1_ButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripSplitButton1.ButtonClick
        AfficherTout()
    End Sub

    Private Sub FiltresParDéfautToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FiltresParDéfautToolStripMenuItem.Click
        ' Tab 4 is selected before ShowDialog, so the dialog opens on that tab.
        Options.TabControl1.SelectTab(4)
        Options.ShowDialog()
    End Sub

    Private Sub BindingNavigatorDeleteItem_Click(sender As System.Object, e As System.EventArgs) Handles BindingNavigatorDeleteItem.Click
        SupprimerFiche()
    End Sub

    Private Sub SupprimerFicheToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SupprimerFicheToolStripMenuItem.Click
        SupprimerFiche()
    End Sub

    ''' <summary>
    ''' Deletes the current record, or every selected row when two or more are selected. The
    ''' deletion is saved to the database, then the totals and the stored sequence are refreshed.
    ''' FLAG_SUP_ADD stays True for the whole operation.
    ''' </summary>
    Private Sub SupprimerFiche()
        If MonnaieDataGridView.Rows.Count = 0 Then Exit Sub

        FLAG_SUP_ADD = True
        Dim R As String
        Dim i As Single
        Dim j, D As Integer
        Dim SEQ As Integer
        For i = 0 To MonnaieDataGridView.RowCount - 1
            For j = 0 To MonnaieDataGridView.ColumnCount - 1
                If MonnaieDataGridView.Rows(CInt(i)).Cells(j).Selected Then
                    MonnaieDataGridView.Rows(CInt(i)).Selected = True
                    Exit For
                End If
            Next
        Next

        D = MonnaieDataGridView.SelectedRows.Count
        ' A count below 2 includes zero selected rows. In that case the current row is the one
        ' deleted.
        If D < 2 Then
            R = MsgBox("Voulez-vous supprimer la fiche courante ?",
            MsgBoxStyle.YesNo + MsgBoxStyle.Critical, "Confirmation de suppression")

            If R = vbYes Then

                'supprime la ligne sans problèmes tant qu'il ne s'agit pas de la ligne vide temporaire
                ' The record is removed through the binding source: Mono's grid removes only its row.
                If MonnaieDataGridView.CurrentRow.IsNewRow = False Then MonnaieBindingSource.Remove(MonnaieDataGridView.CurrentRow.DataBoundItem)
                ' Validate and EndEdit commit pending grid edits before Update, so the adapter
                ' sends the removal together with any edits in progress. Any failure here is
                ' ignored.
                Try
                    Me.Validate()
                    Me.MonnaieBindingSource.EndEdit()
                    Me.MonnaieTableAdapter.Update(Me.MonnaieDBDataSet.Monnaie)

                    maj_total()

                    ' The sequence entry is reset to the value returned by ScalarQuery for the
                    ' collection, so numbering continues from what remains after the deletion.
                    SEQ = MonnaieTableAdapter.ScalarQuery(NOM_COLLEC_COURANTE)
                    'enregistrer valeur de la seq
                    SequenceTableAdapter.MettreAJourSequence(SEQ, NOM_COLLEC_COURANTE)
                Catch eeor As Exception
                End Try
            End If
        Else
            R = MsgBox("Confimez-vous la suppression des " & D.ToString & " fiches sélectionnées ?",
            MsgBoxStyle.YesNo + MsgBoxStyle.Critical, "SUPPRESSIONS DE PLUSIEURS FICHES")
            If R = vbYes Then
                ' Each selected row is removed through its bound item, the same way as a single
                ' deletion. Nothing reaches the database until Update.
                For Each row As DataGridViewRow In MonnaieDataGridView.SelectedRows
                    MonnaieBindingSource.Remove(row.DataBoundItem)
                Next
                Try
                    Me.Validate()
                    Me.MonnaieBindingSource.EndEdit()
                    Me.MonnaieTableAdapter.Update(Me.MonnaieDBDataSet.Monnaie)

                    maj_total()
                    SEQ = MonnaieTableAdapter.ScalarQuery(NOM_COLLEC_COURANTE)
                    'enregistrer valeur de la seq
                    SequenceTableAdapter.MettreAJourSequence(SEQ, NOM_COLLEC_COURANTE)
                Catch ex As Exception
                End Try
            End If
        End If


        FLAG_SUP_ADD = False
        MonnaieDataGridView.ClearSelection() 'Pour ne pas interférer avec la fonction copier-coller
    End Sub

    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        MonnaieBindingSource.ResumeBinding()
    End Sub

    ''' <summary>
    ''' Reloads every record of the current collection, discarding any active filter. When naviguer
    ''' is True it returns to the record that was current before the reload, found by its Num.
    ''' </summary>
    Public Sub AfficherTout(Optional naviguer As Boolean = True)
        SaveEnregistrement()
        Dim numeroCourant As Integer
        Try
            ' If there is no current row, the number becomes -1, which later matches no record.
            numeroCourant = Val(MonnaieDataGridView.CurrentRow.Cells("Num").Value.ToString)
        Catch EX2 As Exception
            numeroCourant = -1
        End Try
        Try
            MonnaieTableAdapter.FillByCOLLECTYPE(MonnaieDBDataSet.Monnaie, NOM_COLLEC_COURANTE)
            ' Sorting by Num ascending is what copier_fiche_multiple relies on to find its new
            ' rows at the bottom of the grid.
            MonnaieDataGridView.Sort(Num, System.ComponentModel.ListSortDirection.Ascending)
            MonnaieTableAdapter.Dispose()
            ' As after a search's fill, the totals count the rows shown.
            maj_total()
            ' These two values record for the recap that no filter is active.
            CHAMPS_FILTRE_RECAP = "Afficher tout"
            VALEUR_FILTRE_RECAP = ""
            If naviguer Then NaviguerVersFiche(numeroCourant)
        Catch EX As Exception

        End Try
        If TextBoxSearch.Visible Then
            SetPlaceholder(TextBoxSearch, INDICATION_RECHERCHE)
        End If
    End Sub

    ''' <summary>
    ''' Makes the first row whose Num equals numfiche current, using its first cell. If there is no
    ''' match, or an error occurs, the current cell is left unchanged. Val turns a blank Num into 0.
    ''' </summary>
    Public Sub NaviguerVersFiche(numfiche As Integer)
        Try
            Dim i As Integer = 0
            For i = 0 To MonnaieDataGridView.RowCount - 1
                If Val(MonnaieDataGridView.Rows(CInt(i)).Cells("Num").Value.ToString) = numfiche Then
                    MonnaieDataGridView.CurrentCell = MonnaieDataGridView.Rows(CInt(i)).Cells(0)
                    Exit Sub
                End If
            Next
        Catch EX As Exception
        End Try
    End Sub

    Private Sub AfficherToutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AfficherToutToolStripMenuItem.Click
        AfficherTout()
    End Sub

    Private Sub RestaurerLaBaseDeDonnéeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RestaurerLaBaseDeDonnéeToolStripMenuItem.Click
        Sauvegarde.TabControl1.SelectTab(1)
        Sauvegarde.ShowDialog()
    End Sub

    Private Sub MiseÀJourToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MiseÀJourToolStripMenuItem.Click
    End Sub

    Private Sub ToolStripMenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem5.Click
        Commander.ShowDialog()
    End Sub

    Private Sub DéverrouillageToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles DéverrouillageToolStripMenuItem.Click
        deve.ShowDialog()
    End Sub
    ''' <summary>
    ''' Builds a text from three local settings, STATUTLICENCE and VERSION_COURANTE, joined with
    ''' "**" separators, and passes it as the body to SendMail. If any step throws, the body is just
    ''' "-".
    ''' </summary>
    Sub ContacterAuteur()
        Dim AA As String
        Try
            Dim MM As String = GetSetting("DataWh", "ListItem", "FDD", "X")
            Dim MP As String = "A"
            ' MP is "X" when the FDD setting is missing. It becomes the first two characters when
            ' the value is longer than 3 and its third character is a colon, for example "C:" from
            ' "C:\x". Otherwise it stays "A".
            If MM = "X" Then MP = "X"
            If MM.Length > 3 Then
                If Mid(MM, 3, 1) = ":" Then
                    MP = Mid(MM, 1, 2)
                End If
            End If

            Dim MQ As String
            Dim ML As Double
            ' DFC is converted to a Double on assignment, so a non-numeric stored value throws and
            ' the body falls back to "-".
            ML = GetSetting("DataWh", "ListItem", "DFC", "0")
            MQ = GetSetting("DataWh", "ListItem", "PLI", "L")

            Dim MP2 As String
            ' The value is the absolute integer part of the cosine of ML scaled by 1,000,000,000,
            ' plus a fixed constant, followed by "C".
            MP2 = Math.Abs(Int(Math.Cos(ML) * 1000000000)) + 4138003975 & "C"


            AA = "informations de déverrouillage : " & MP2 & "-" & MQ & "**" & MP & "**" & STATUTLICENCE & "**" & VERSION_COURANTE & "  (ne pas effacer svp)"
        Catch EX As Exception
            AA = "-"
        End Try
        SendMail("contact@editeur.example", "", "", "Logiciel Ma Collection de Timbres", AA)
    End Sub
    Private Sub SupportTechniqueToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SupportTechniqueToolStripMenuItem.Click
        ContacterAuteur()
    End Sub
End Class
