' Quick search, the status bar's shortcuts, the multi-column sort and the grid's columns.
Partial Public Class Accueil
    Inherits System.Windows.Forms.Form

    Private Const INDICATION_RECHERCHE As String = "Recherche rapide..."

    ' Searches the records whose designation holds the text typed; an empty text shows all.
    Private Sub RechercheRapide()
        Dim texte As String = If(TextBoxSearch.ForeColor = Color.Gray, "", Trim(TextBoxSearch.Text))
        If texte = "" Then
            AfficherTout()
            Exit Sub
        End If
        CHAMPS_FILTRE = "Désignation"
        VALEUR_FILTRE = texte
        DERNIERE_RECHERCHE = "simple"
        reappliquerDerniereRecherche()
    End Sub

    Private Sub TextBoxSearch_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles TextBoxSearch.GotFocus
        If TextBoxSearch.ForeColor = Color.Gray Then
            TextBoxSearch.Text = ""
            TextBoxSearch.ForeColor = SystemColors.WindowText
        End If
    End Sub

    Private Sub TextBoxSearch_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles TextBoxSearch.KeyDown
        If e.KeyCode = Keys.Enter Then
            RechercheRapide()
        ElseIf e.KeyCode = Keys.Escape Then
            TextBoxSearch.Text = ""
            AfficherTout()
        End If
    End Sub

    ' Enter and Escape do their work in KeyDown; the box takes no such character.
    Private Sub TextBoxSearch_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles TextBoxSearch.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) OrElse e.KeyChar = ChrW(Keys.Escape) Then e.Handled = True
    End Sub

    Private Sub PictureBoxSearch_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PictureBoxSearch.Click
        TextBoxSearch.Visible = True
        If TextBoxSearch.ForeColor = Color.Gray OrElse Trim(TextBoxSearch.Text) = "" Then
            TextBoxSearch.Focus()
        Else
            RechercheRapide()
        End If
    End Sub

    ' The status bar's icons show what they do while the mouse is over them, and are icons again
    ' when it leaves or clicks.
    Private Sub ToolStripButton8_MouseHover(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripButton8.MouseHover, ToolStripButton9.MouseHover
        Dim bouton As ToolStripButton = CType(sender, ToolStripButton)
        bouton.Text = If(bouton Is ToolStripButton8, "Afficher tout", "Réappliquer la dernière recherche")
        bouton.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
    End Sub

    Private Sub ToolStripButton8_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripButton8.MouseLeave, ToolStripButton9.MouseLeave, StatusStrip1.ItemClicked
        ToolStripButton8.DisplayStyle = ToolStripItemDisplayStyle.Image
        ToolStripButton9.DisplayStyle = ToolStripItemDisplayStyle.Image
    End Sub

    ' The sort chosen on the grid's headers is kept (setting SORT); a header clicked with Shift
    ' adds its column to it (RESETSORT false), so that several columns make the sort.
    Private Sub MonnaieDataGridView_Sorted(ByVal sender As Object, ByVal e As EventArgs) Handles MonnaieDataGridView.Sorted
        Dim vue As DataView = TryCast(MonnaieBindingSource.List, DataView)
        Dim colonne As DataGridViewColumn = MonnaieDataGridView.SortedColumn
        If vue Is Nothing OrElse colonne Is Nothing Then Exit Sub
        ' The records' own order, by number, which the list takes after each refill, is not kept.
        If colonne Is Num Then Exit Sub
        Dim tri As String = "[" & colonne.DataPropertyName & "]" & If(MonnaieDataGridView.SortOrder = SortOrder.Descending, " DESC", " ASC")
        RESETSORT = (Control.ModifierKeys And Keys.Shift) = 0
        If RESETSORT OrElse STRINGSORT = "" Then
            STRINGSORT = tri
        ElseIf Not STRINGSORT.Contains("[" & colonne.DataPropertyName & "]") Then
            STRINGSORT &= ", " & tri
            vue.Sort = STRINGSORT
        End If
        SaveSetting("DataWh", "ListItem", "SORT", STRINGSORT)
    End Sub

    Private Sub RéappliquerDerniertriMulticolonneToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RéappliquerDerniertriMulticolonneToolStripMenuItem.Click
        If STRINGSORT = "" Then Exit Sub
        Try
            SaveEnregistrement()
            CType(MonnaieBindingSource.List, DataView).Sort = STRINGSORT
        Catch ex As Exception
            ' A column of the kept sort that the table lacks: the sort is forgotten.
            STRINGSORT = ""
            SaveSetting("DataWh", "ListItem", "SORT", "")
        End Try
    End Sub

    ' A column made wider or narrower by the user keeps its width (setting LAR-<column>).
    Private Sub MonnaieDataGridView_ColumnWidthChanged(ByVal sender As Object, ByVal e As DataGridViewColumnEventArgs) Handles MonnaieDataGridView.ColumnWidthChanged
        If DRAG_COLONNE Then SaveSetting("DataWh", "ListItem", "LAR-" & e.Column.Name, e.Column.Width.ToString)
    End Sub

    ' Mono's check box cells are ticked only by a Boolean value: the boxes of Possession and
    ' Double, which hold 1 or 0, are drawn here.
    Private Sub MonnaieDataGridView_CellPainting(ByVal sender As Object, ByVal e As DataGridViewCellPaintingEventArgs) Handles MonnaieDataGridView.CellPainting
        If Type.GetType("Mono.Runtime") Is Nothing OrElse e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Exit Sub
        If Not TypeOf MonnaieDataGridView.Columns(e.ColumnIndex) Is DataGridViewCheckBoxColumn OrElse Not IsNumeric(e.Value) Then Exit Sub
        e.Paint(e.CellBounds, e.PaintParts And Not DataGridViewPaintParts.ContentForeground)
        Dim coin As New Point(e.CellBounds.X + (e.CellBounds.Width - 13) \ 2, e.CellBounds.Y + (e.CellBounds.Height - 13) \ 2)
        CheckBoxRenderer.DrawCheckBox(e.Graphics, coin, If(CInt(e.Value) <> 0, VisualStyles.CheckBoxState.CheckedNormal, VisualStyles.CheckBoxState.UncheckedNormal))
        e.Handled = True
    End Sub

    ' Mono puts a column given the place of another one after that one, so the order that
    ' initchamp restores (positions, POS n) is rebuilt there: each column in turn goes to the end.
    Private Sub OrdonnerColonnesMono(ByVal positions() As Integer)
        If Type.GetType("Mono.Runtime") Is Nothing Then Exit Sub
        Dim colonnes As DataGridViewColumnCollection = MonnaieDataGridView.Columns
        For Each c As DataGridViewColumn In colonnes.Cast(Of DataGridViewColumn).OrderBy(Function(col) If(col.Index = 0, 0, positions(col.Index))).ThenBy(Function(col) col.Index).ToList()
            c.DisplayIndex = colonnes.Count
        Next
    End Sub
End Class
