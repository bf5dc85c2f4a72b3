Imports System.Windows.Forms

' Search, filters, sort and the grid's columns.
<Collection("ui")>
Public Class SearchTests

    ' Four records: (Seq, Pays, Matière, Categorie, Classeur, Particularite, Année, Possession, Percee).
    Private Shared Sub Collection()
        ' Preparer with no count gives fresh settings, a copy of the empty database and the
        ' collection's Sequence row, so the four records below are the only ones.
        Preparer()
        ' Each array gives the nine ? values in the INSERT's column order; COL_TYPE is fixed in
        ' the SQL, so all four records belong to "Collection Demo".
        For Each r In {({1, "France", "Faune", "Neuf", "A1", "Marianne bleue", "1960", 1, 0}),
                       ({2, "Belgique", "Flore", "Oblitéré", "A2", "Lion", "1970", 0, 1}),
                       ({3, "France", "Flore", "Neuf", "A1", "Marianne rouge", "1970", 0, 0}),
                       ({4, "Suisse", "Faune", "Neuf", "A2", "Ours", "1980", 1, 1})}
            ' Values are bound by position, each as an unnamed "?" parameter, so the array order
            ' must match the column list.
            Valeur("INSERT INTO Monnaie (Seq, COL_TYPE, Pays, Matière, Categorie, Classeur, Particularite, Année, Possession, Percee) VALUES (?, 'Collection Demo', ?, ?, ?, ?, ?, ?, ?, ?)", r)
        Next
        ' The rows were added by SQL rather than through Ajouter, so the Sequence counter is set
        ' here to the highest inserted number.
        Valeur("UPDATE Sequence SET Seq = 4")
    End Sub

    ''' <summary>
    ''' Reads the records the main form's binding source currently exposes, so a search's filter is
    ''' reflected, and sorts them, so the assertions do not depend on the grid's order.
    ''' </summary>
    Private Shared Function Numeros(f As Collec.Accueil) As Integer()
        Return f.MonnaieBindingSource.Cast(Of DataRowView).Select(Function(r) CInt(r("Seq"))).OrderBy(Function(n) n).ToArray()
    End Function

    ''' <summary>
    ''' Builds an answer for RunUi: in the simple search dialog it picks the field and types the
    ''' value before OK; any other dialog, such as a message box, just gets OK.
    ''' </summary>
    Private Shared Function Simple(champ As String, valeur As String) As Func(Of Form, Boolean)
        Return Function(form)
                   Dim d As Collec.FiltreSimples = TryCast(form, Collec.FiltreSimples)
                   If d Is Nothing Then Return Click(form, "OK")
                   d.ComboChamp.SelectedItem = champ
                   d.ComboValeur.Text = valeur
                   Return Click(form, "OK")
               End Function
    End Function

    <Fact>
    Public Sub SimpleSearchOnEachFieldThenShowAllAndSearchAgain()
        Collection()
        ' Each case gives the field as the dialog lists it, the typed value and the expected
        ' numbers; "france" finding 1 and 3 shows the match ignores case, and "Double" with "Non"
        ' finds 1 and 3, whose Percee is 0.
        Dim cas = {Tuple.Create("Pays", "france", {1, 3}), Tuple.Create("Thème", "Flore", {2, 3}), Tuple.Create("Possession", "Oui", {1, 4}),
                   Tuple.Create("Statut", "Oblitéré", {2}), Tuple.Create("Album", "A2", {2, 4}), Tuple.Create("Désignation", "marianne", {1, 3}),
                   Tuple.Create("Double", "Non", {1, 3}), Tuple.Create("Année", "1970", {2, 3})}
        ' Shared with the answer below, which reads it when the dialog opens, so it is set before
        ' each click.
        Dim courant As Tuple(Of String, String, Integer()) = Nothing
        RunUi(Sub()
                  Dim f As Collec.Accueil = Start()
                  For Each c In cas
                      courant = c
                      f.ParChampsToolStripMenuItem.PerformClick()
                      ' Asserting straight after the click relies on the dialog being answered and
                      ' the filter applied before PerformClick returns.
                      Assert.Equal(c.Item3, Numeros(f))
                      Assert.Equal("simple", f.DERNIERE_RECHERCHE)
                  Next
                  Assert.True(f.LabelAfficherTout.Visible)
                  f.ToolStripButton8.PerformClick()
                  Assert.Equal({1, 2, 3, 4}, Numeros(f))
                  ' Repeats the last search, which is still the final case ("Année", "1970"), so
                  ' records 2 and 3 come back.
                  f.ToolStripButton9.PerformClick()
                  Assert.Equal({2, 3}, Numeros(f))
                  f.Close()
              End Sub, Function(form) Simple(courant.Item1, courant.Item2)(form))
    End Sub

    ' After a search, "Afficher tout" counts every record in the status bar and hides its label.
    <Fact>
    Public Sub ShowAllAfterASearchCountsEveryRecord()
        Preparer()
        ' Each array is (Seq, Pays, Possession, Qtite); every record is estimated at 2 and bought
        ' at 1.
        For Each r In {({1, "France", 1, 1}), ({2, "France", 1, 2}), ({3, "Belgique", 1, 3}), ({4, "Belgique", 0, 5}), ({5, "Suisse", 1, 3}), ({6, "Suisse", 0, 5})}
            Valeur("INSERT INTO Monnaie (Seq, COL_TYPE, Pays, Possession, Qtite, [Valeur estimée], PrixAchat) VALUES (?, 'Collection Demo', ?, ?, ?, '2', '1')", r)
        Next
        Valeur("UPDATE Sequence SET Seq = 6")
        RunUi(Sub()
                  Dim f As Collec.Accueil = Start()
                  f.ParChampsToolStripMenuItem.PerformClick()
                  ' The search for France keeps records 1 and 2.
                  Assert.Equal("2", f.ToolStripNbTotal.Text)
                  Assert.True(f.LabelAfficherTout.Visible)
                  f.AfficherToutToolStripMenuItem.PerformClick()
                  ' Six records in all; the owned ones (1, 2, 3, 5) hold 1+2+3+3 = 9 items, worth
                  ' 9 × 2 = 18 € estimated and 9 × 1 = 9 € paid.
                  Assert.Equal({"6", "9", "18 €", "9 €"}, {f.ToolStripNbTotal.Text, f.ToolStripNbPossede.Text, f.ToolStripTbTotalCollection.Text, f.ToolStripPrixTotal.Text})
                  Assert.False(f.LabelAfficherTout.Visible)
                  f.Close()
              End Sub, Simple("Pays", "France"))
    End Sub

    <Fact>
    Public Sub MultiCriteriaSearchTakesEitherOrOneValueOfABox()
        Collection()
        Dim possession As String = Nothing
        RunUi(Sub()
                  Dim f As Collec.Accueil = Start()
                  ' France and "Mari" match records 1 and 3 (Marianne bleue and rouge); Possession
                  ' "Oui" keeps only 1 (Possession 1) and "Non" only 3.
                  For Each cas In {Tuple.Create("Indifférent", {1, 3}), Tuple.Create("Oui", {1}), Tuple.Create("Non", {3})}
                      possession = cas.Item1
                      f.RechercheMulticritèreToolStripMenuItem.PerformClick()
                      Assert.Equal(cas.Item2, Numeros(f))
                  Next
                  Assert.Equal("multi", f.DERNIERE_RECHERCHE)
                  f.Close()
              End Sub,
              Function(form)
                  Dim d As Collec.Filtres = TryCast(form, Collec.Filtres)
                  If d Is Nothing Then Return Click(form, "OK")
                  d.ComboPays.Text = "France"
                  d.TextBoxDesignation.Text = "Mari"
                  ' Read when each dialog opens, so it takes the value set for the current case.
                  d.ComboPossession.SelectedItem = possession
                  Return Click(form, "OK")
              End Function)
    End Sub

    <Fact>
    Public Sub EmptyValueIsRefusedAndNoMatchIsSaid()
        Collection()
        Dim messages As New List(Of String)
        Dim valeur As String = ""
        RunUi(Sub()
                  Dim f As Collec.Accueil = Start()
                  ' With an empty value the OK is refused and the answer closes the dialog itself,
                  ' so no search is run and all four records stay.
                  f.ParChampsToolStripMenuItem.PerformClick()
                  Assert.Equal({1, 2, 3, 4}, Numeros(f))
                  valeur = "Italie"
                  f.ParChampsToolStripMenuItem.PerformClick()
                  ' No record has Italie as its country, so the filter leaves nothing.
                  Assert.Empty(Numeros(f))
                  f.Close()
              End Sub,
              Function(form)
                  If TypeOf form Is Collec.FiltreSimples Then
                      ' The result is not used; True is returned so the dialog's title is recorded
                      ' either way.
                      Dim ok As Boolean = Simple("Pays", valeur)(form)
                      If valeur = "" Then form.Close()
                      Return True
                  End If
                  ' Any other form is a message box: the refusal of the empty value, then the
                  ' report that nothing matched.
                  messages.Add(form.Text)
                  Return Click(form, "OK")
              End Function)
        Assert.Equal(2, messages.Count)
    End Sub

    <Fact>
    Public Sub QuickSearchByDesignation()
        Collection()
        RunUi(Sub()
                  Dim f As Collec.Accueil = Start()
                  ' The magnifier opens the empty box; Enter searches, Escape shows all again.
                  Appeler(f, "PictureBoxSearch_Click", f.PictureBoxSearch, EventArgs.Empty)
                  Assert.True(f.TextBoxSearch.Visible)
                  f.TextBoxSearch.Text = "ours"
                  ' "ours" finds Ours (record 4), so the quick search ignores case.
                  Appeler(f, "TextBoxSearch_KeyDown", f.TextBoxSearch, New KeyEventArgs(Keys.Enter))
                  Assert.Equal({4}, Numeros(f))
                  Appeler(f, "TextBoxSearch_KeyDown", f.TextBoxSearch, New KeyEventArgs(Keys.Escape))
                  Assert.Equal({1, 2, 3, 4}, Numeros(f))
                  f.TextBoxSearch.Text = "lion"
                  ' With text already in the box, the magnifier searches instead of opening it:
                  ' "lion" finds record 2.
                  Appeler(f, "PictureBoxSearch_Click", f.PictureBoxSearch, EventArgs.Empty)
                  Assert.Equal({2}, Numeros(f))
                  ' Away from the box, showing all empties it and puts the hint back; the box clears
                  ' the hint when entered.
                  f.MonnaieDataGridView.Focus()
                  f.AfficherToutToolStripMenuItem.PerformClick()
                  Assert.Equal("Recherche rapide...", f.TextBoxSearch.Text)
                  Appeler(f, "TextBoxSearch_GotFocus", f.TextBoxSearch, EventArgs.Empty)
                  Assert.Equal("", f.TextBoxSearch.Text)
                  f.Close()
              End Sub)
    End Sub

    ' The number's header sorts the list one way, then the other.
    <Fact>
    Public Sub TheNumberSortsBothWays()
        Collection()
        RunUi(Sub()
                  Dim f As Collec.Accueil = Start()
                  For Each ordre In {({4, 3, 2, 1}), ({1, 2, 3, 4})}
                      ' Row index -1 is the header row, so this is the display rectangle of the
                      ' Num column's header cell; 5 pixels in puts the click inside it.
                      Dim entete As Drawing.Rectangle = f.MonnaieDataGridView.GetCellDisplayRectangle(f.Num.Index, -1, False)
                      ' DataGridView's own protected mouse handlers are called, so the grid sorts
                      ' as for a real click.
                      Souris(f.MonnaieDataGridView, GetType(DataGridView), MouseButtons.Left, entete.X + 5, entete.Y + 5)
                      ' Reads the grid's rows in displayed order, unlike Numeros, which sorts: the
                      ' first click gives 4 to 1 and the second 1 to 4.
                      Assert.Equal(ordre, f.MonnaieDataGridView.Rows.Cast(Of DataGridViewRow).Select(Function(r) CInt(r.Cells("Num").Value)).ToArray())
                  Next
                  f.Close()
              End Sub)
    End Sub

    ' The columns' names in the order shown.
    Private Shared Function OrdreDesColonnes(f As Collec.Accueil) As String
        Return String.Join(",", f.MonnaieDataGridView.Columns.Cast(Of DataGridViewColumn).OrderBy(Function(c) c.DisplayIndex).Select(Function(c) c.Name))
    End Function

    <Fact>
    Public Sub SortIsKeptAndReappliedAndColumnsKeepTheirLayout()
        Collection()
        Dim affiche As String = ""
        RunUi(Sub()
                  Dim f As Collec.Accueil = Start()
                  ' A descending sort on the country, a new width and a new place for that column,
                  ' then show-all, so the reapply menu has to restore the sort.
                  f.MonnaieDataGridView.Sort(f.NamePays, System.ComponentModel.ListSortDirection.Descending)
                  f.NamePays.Width = 123
                  f.NamePays.DisplayIndex = 1
                  affiche = OrdreDesColonnes(f)
                  f.AfficherTout()
                  f.RéappliquerDerniertriMulticolonneToolStripMenuItem.PerformClick()
                  ' Descending by country: Suisse, then both France records, then Belgique.
                  Assert.Equal({"Suisse", "France", "France", "Belgique"}, f.MonnaieBindingSource.Cast(Of DataRowView).Select(Function(r) r("Pays").ToString).ToArray())
                  f.Close()
              End Sub)
        ' Read after the first run has closed the form, when the sort, width and column positions
        ' are in the DataWh settings.
        Assert.Equal("[Pays] DESC", GetSetting("DataWh", "ListItem", "SORT", ""))
        Assert.Equal("123", GetSetting("DataWh", "ListItem", "LAR-NamePays", ""))
        Assert.NotEqual("", GetSetting("DataWh", "ListItem", "POS 3", ""))
        ' A second start must rebuild the same width and column order from those settings.
        RunUi(Sub()
                  Dim f As Collec.Accueil = Start()
                  Assert.Equal(123, f.NamePays.Width)
                  Assert.Equal(affiche, OrdreDesColonnes(f))
                  f.Close()
              End Sub)
        ' A column hidden in the options stays hidden at the next start, with its field.
        SaveSetting("DataWh", "ListItem", "HFR 4", "False")
        RunUi(Sub()
                  Dim f As Collec.Accueil = Start()
                  Assert.False(f.MonnaieDataGridView.Columns(4).Visible)
                  Assert.False(f.Valeur_facialeTextBox.Visible)
                  f.Close()
              End Sub)
    End Sub

    <Fact>
    Public Sub EvaluationLimitBlocksTheSearchPastNinetyNineRecords()
        ' One hundred records, enough to hit the evaluation limit.
        Preparer(100)
        Dim opened As List(Of String) = RunUi(
            Sub()
                Dim f As Collec.Accueil = Start()
                f.ParChampsToolStripMenuItem.PerformClick()
                f.Close()
            End Sub, Function(form) Click(form, "No", "Non", "OK"))
        ' Only one dialog opens, and it is not the simple search's, so the search is blocked
        ' before its dialog is shown.
        Assert.Single(opened)
        Assert.DoesNotContain("Recherche simple", opened)
    End Sub
End Class
