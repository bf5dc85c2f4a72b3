Imports System.Windows.Forms

' The jobs on a record, from the main form's menus, toolbar, grid and keys.
<Collection("ui")>
Public Class RecordsTests

    Private Shared Function Lignes(f As Collec.Accueil) As Integer
        ' The grid's empty new-row line is left out, so the result is the number of records.
        Return f.MonnaieDataGridView.Rows.Cast(Of DataGridViewRow).Count(Function(r) Not r.IsNewRow)
    End Function

    ' Answers Yes to the confirmations and OK to the messages.
    Private Shared Function Oui(form As Form) As Boolean
        Return Click(form, "Yes", "Oui", "OK")
    End Function

    <Fact>
    Public Sub CreateEditAndSaveARecord()
        Preparer(2)
        RunUi(Sub()
                  Dim f As Collec.Accueil = Start()
                  ' The next number after two records is 3, and the quantity starts at 1.
                  f.SaisirManuellementToolStripMenuItem.PerformClick()
                  Assert.Equal("3", f.IDTextBox.Text)
                  Assert.Equal("1", f.QuantitéTextBox.Text)
                  Saisir(f.TextBoxParticularite, "Marianne")
                  Saisir(f.PaysComboBox, "Italie")
                  f.EnregistrerToolStripMenuItem.PerformClick()
                  Assert.Equal(3, Lignes(f))
                  f.Close()
              End Sub, AddressOf Oui)
        Assert.Equal(1L, CLng(Valeur("SELECT COUNT(*) FROM Monnaie WHERE Seq = 3 AND Particularite = 'Marianne'")))
        ' A new country typed in the record joins the list of countries.
        Assert.Equal(1L, CLng(Valeur("SELECT COUNT(*) FROM Pays WHERE Pays = 'Italie'")))
        ' The collection's counter moves to the number just given out.
        Assert.Equal(3L, CLng(Valeur("SELECT Seq FROM Sequence WHERE COL_TYPE = 'Collection Demo'")))
    End Sub

    ' Records typed one after another are each written once, and the jobs that follow find no
    ' empty row to repair.
    <Fact>
    Public Sub RecordsTypedInARowAreWrittenOnce()
        Preparer(2)
        Ajouter("Autre", 1, 1)
        Dim opened As List(Of String) = RunUi(
            Sub()
                Dim f As Collec.Accueil = Start()
                For i As Integer = 3 To 5
                    f.SaisirManuellementToolStripMenuItem.PerformClick()
                    Saisir(f.TextBoxParticularite, "Marianne " & i)
                    f.EnregistrerToolStripMenuItem.PerformClick()
                    ' After each save, the grid and the total show one more record: 3, then 4,
                    ' then 5.
                    Assert.Equal(i, Lignes(f))
                    Assert.Equal(i.ToString, f.ToolStripNbTotal.Text)
                Next
                ' 2 seeded + 1 in "Autre" + 3 typed = 6 rows in the table.
                Assert.Equal(6L, CLng(Valeur("SELECT COUNT(*) FROM Monnaie")))
                f.NaviguerVersFiche(4)
                f.MonnaieDataGridView.CurrentRow.Selected = True
                ' Record 4 moves to "Autre", where it becomes number 2 after the existing 1.
                f.TransfererTSMenu.PerformClick()
                ' This closes the gap the transfer left, turning 1, 2, 3, 5 into 1, 2, 3, 4.
                f.ToolStripMenuItem10.PerformClick()
                ' Filtering Désignation on "Marianne" leaves Marianne 3 and Marianne 5, since 4
                ' has moved.
                f.ParChampsToolStripMenuItem.PerformClick()
                Assert.Equal(2, Lignes(f))
                f.NouvelleCollectionToolStripMenuItem.PerformClick()
                f.Close()
            End Sub,
            Function(form)
                ' Any message containing "erreur" fails the test, so none of these jobs may
                ' trigger a repair error.
                If Message(form).Contains("erreur") Then Throw New Exception("repair: " & Message(form))
                If TypeOf form Is Collec.CopierVersAutreBiblio Then CType(form, Collec.CopierVersAutreBiblio).ListeCollections.SelectedItem = "Autre"
                If TypeOf form Is Collec.NouvelleCollection Then CType(form, Collec.NouvelleCollection).TextBoxNom.Text = "Nouvelle"
                If TypeOf form Is Collec.FiltreSimples Then
                    CType(form, Collec.FiltreSimples).ComboChamp.SelectedItem = "Désignation"
                    CType(form, Collec.FiltreSimples).ComboValeur.Text = "Marianne"
                End If
                Return Click(form, "OK", "Yes")
            End Function)
        Assert.Equal({1, 2, 3, 4}, Numeros("Collection Demo"))
        Assert.Equal({1, 2}, Numeros("Autre"))
        Assert.Equal("Marianne 4", Valeur("SELECT Particularite FROM Monnaie WHERE COL_TYPE = 'Autre' AND Seq = 2"))
        ' No record with a null number means typing records one after another left no empty row
        ' behind.
        Assert.Equal(0L, CLng(Valeur("SELECT COUNT(*) FROM Monnaie WHERE Seq IS NULL")))
    End Sub

    <Fact>
    Public Sub DeleteWithTheKeyAndDuplicateFromTheToolbar()
        Preparer(3)
        RunUi(Sub()
                  Dim f As Collec.Accueil = Start()
                  f.NaviguerVersFiche(2)
                  f.MonnaieDataGridView.CurrentRow.Selected = True
                  ' The toolbar duplicates the selected record 2; the copy gets the next number,
                  ' 4.
                  f.ToolStripButton1.PerformClick()
                  Assert.Equal(4, Lignes(f))
                  f.NaviguerVersFiche(1)
                  f.MonnaieDataGridView.ClearSelection()
                  f.MonnaieDataGridView.CurrentRow.Selected = True
                  ' The key handler is called directly with Delete on record 1, and the other
                  ' numbers are not renumbered afterwards.
                  Appeler(f, "MonnaieDataGridView_KeyDown", f.MonnaieDataGridView, New KeyEventArgs(Keys.Delete))
                  Assert.Equal(3, Lignes(f))
                  f.Close()
              End Sub, AddressOf Oui)
        Assert.Equal({2, 3, 4}, Numeros("Collection Demo"))
        Assert.Equal("Timbre 2", Valeur("SELECT Particularite FROM Monnaie WHERE Seq = 4"))
    End Sub

    ' When the database refuses to write a record (a trigger stands for the engine's refusal),
    ' the save and the duplication say so.
    <Fact>
    Public Sub ASaveOrACopyTheDatabaseRefusesIsReported()
        Preparer(2)
        ' These SQLite triggers abort every UPDATE and INSERT on Monnaie, so both the save (an
        ' update) and the duplication (an insert) fail.
        Valeur("CREATE TRIGGER refus_modif BEFORE UPDATE ON Monnaie BEGIN SELECT RAISE(ABORT, 'refusé'); END")
        Valeur("CREATE TRIGGER refus_ajout BEFORE INSERT ON Monnaie BEGIN SELECT RAISE(ABORT, 'refusé'); END")
        Dim messages As New List(Of String)
        RunUi(Sub()
                  Dim f As Collec.Accueil = Start()
                  Saisir(f.TextBoxParticularite, "Marianne")
                  f.EnregistrerToolStripMenuItem.PerformClick()
                  Assert.Contains(messages, Function(m) m.Contains("La fiche n'a pas pu être enregistrée"))
                  f.MonnaieDataGridView.CurrentRow.Selected = True
                  f.ToolStripButton1.PerformClick()
                  Assert.Contains(messages, Function(m) m.Contains("La duplication a échoué"))
                  f.Close()
              End Sub,
              Function(form)
                  messages.Add(Message(form))
                  Return Oui(form)
              End Function)
        Assert.DoesNotContain(messages, Function(m) m.Contains("avec succès"))
        ' The failed save must leave the stored text unchanged.
        Assert.Equal("Timbre 1", Valeur("SELECT Particularite FROM Monnaie WHERE Seq = 1"))
    End Sub

    <Fact>
    Public Sub TransferRenumberOneAndRenumberAll()
        Preparer(4)
        Ajouter("Autre", 1, 2)
        RunUi(Sub()
                  Dim f As Collec.Accueil = Start()
                  f.NaviguerVersFiche(2)
                  f.MonnaieDataGridView.CurrentRow.Selected = True
                  f.TransfererTSMenu.PerformClick()
                  ' The transferred record gets the next free number in "Autre" (3) and leaves a
                  ' gap at 2.
                  Assert.Equal({1, 3, 4}, Numeros("Collection Demo"))
                  Assert.Equal({1, 2, 3}, Numeros("Autre"))
                  ' Number 4 becomes 1: the others move up by one.
                  f.NaviguerVersFiche(4)
                  f.DeplacerTSMenu.PerformClick()
                  Assert.Equal("Timbre 4", Valeur("SELECT Particularite FROM Monnaie WHERE COL_TYPE = 'Collection Demo' AND Seq = 1"))
                  Assert.Equal("Timbre 1", Valeur("SELECT Particularite FROM Monnaie WHERE COL_TYPE = 'Collection Demo' AND Seq = 2"))
                  ' After the move, the records read Timbre 4 = 1, Timbre 1 = 2, Timbre 3 = 4;
                  ' renumbering then closes the gap, so Timbre 3 becomes 3.
                  f.ToolStripMenuItem10.PerformClick()
                  Assert.Equal({1, 2, 3}, Numeros("Collection Demo"))
                  Assert.Equal("Timbre 3", Valeur("SELECT Particularite FROM Monnaie WHERE COL_TYPE = 'Collection Demo' AND Seq = 3"))
                  f.Close()
              End Sub,
              Function(form)
                  If TypeOf form Is Collec.CopierVersAutreBiblio Then
                      CType(form, Collec.CopierVersAutreBiblio).ListeCollections.SelectedItem = "Autre"
                      Return Click(form, "OK")
                  End If
                  If TypeOf form Is Collec.RenumFiche Then
                      CType(form, Collec.RenumFiche).NumeroNouveau.Value = 1
                      Return Click(form, "OK")
                  End If
                  Return Oui(form)
              End Function)
        ' The counter follows the renumbering down to the last number given, 3.
        Assert.Equal(3L, CLng(Valeur("SELECT Seq FROM Sequence WHERE COL_TYPE = 'Collection Demo'")))
    End Sub

    <Fact>
    Public Sub RightClickOnASelectionActsOnEveryRowSelected()
        Preparer(4)
        RunUi(Sub()
                  Dim f As Collec.Accueil = Start()
                  Dim g As DataGridView = f.MonnaieDataGridView
                  g.ClearSelection()
                  ' Rows 1 and 2 are numbers 2 and 3; the right-click lands 5 pixels inside a cell
                  ' of row 2, so the selection is kept.
                  g.Rows(1).Selected = True
                  g.Rows(2).Selected = True
                  Dim cellule As Drawing.Rectangle = g.GetCellDisplayRectangle(3, 2, False)
                  Souris(g, GetType(DataGridView), MouseButtons.Right, cellule.X + 5, cellule.Y + 5)
                  Assert.True(f.ContextMenuStrip2.Visible)
                  ' One number cannot be given to two records.
                  Assert.False(f.DeplacerTSMenu.Enabled)
                  ' Duplicating both selected rows adds numbers 5 and 6, in row order, so 6 is the
                  ' copy of Timbre 3.
                  f.DupliquerTSMenu.PerformClick()
                  f.Close()
              End Sub, AddressOf Oui)
        Assert.Equal({1, 2, 3, 4, 5, 6}, Numeros("Collection Demo"))
        Assert.Equal("Timbre 3", Valeur("SELECT Particularite FROM Monnaie WHERE Seq = 6"))
    End Sub

    <Fact>
    Public Sub ATypedChangeIsKeptWhenTheNavigatorMoves()
        Preparer(3)
        RunUi(Sub()
                  Dim f As Collec.Accueil = Start()
                  f.NaviguerVersFiche(1)
                  Saisir(f.TextBoxParticularite, "Marianne")
                  ' The calendar beside the field gives the date acquired.
                  f.DateTimePicker1.Value = New Date(2020, 3, 15)
                  Dim bouton As ToolStripItem = f.BindingNavigatorMoveNextItem
                  ' Clicking Next with the mouse must save the typed change before the navigator
                  ' moves to record 2.
                  Souris(f.MonnaieBindingNavigator, GetType(ToolStrip), MouseButtons.Left, bouton.Bounds.X + 5, bouton.Bounds.Y + 5)
                  Assert.Equal("2", f.IDTextBox.Text)
                  Assert.Equal("Marianne", Valeur("SELECT Particularite FROM Monnaie WHERE Seq = 1"))
                  f.Close()
              End Sub, AddressOf Oui)
        Assert.Equal(New Date(2020, 3, 15), CDate(Valeur("SELECT DateAcquisition FROM Monnaie WHERE Seq = 1")))
    End Sub

    ' The grid's boxes show Possession (1) and Double (0) as the records hold them.
    <Fact>
    Public Sub GridTicksTheBoxesOfARecord()
        Preparer(1)
        RunUi(Sub()
                  Dim f As Collec.Accueil = Start()
                  Dim g As DataGridView = f.MonnaieDataGridView
                  Dim image As New Drawing.Bitmap(g.Width, g.Height)
                  ' The grid is drawn to a bitmap so that each box's tick can be found by its dark
                  ' pixels.
                  g.DrawToBitmap(image, New Drawing.Rectangle(0, 0, g.Width, g.Height))
                  Dim sombres = Function(colonne As DataGridViewColumn)
                                    Dim r As Drawing.Rectangle = g.GetCellDisplayRectangle(colonne.Index, 0, False)
                                    ' This counts the pixels darker than brightness 0.3 in the
                                    ' first row's cell of the column: a ticked box gives many, an
                                    ' empty one gives none.
                                    Return Enumerable.Range(r.Left, r.Width).Sum(Function(x) Enumerable.Range(r.Top, r.Height).Count(Function(y) image.GetPixel(x, y).GetBrightness() < 0.3))
                                End Function
                  Assert.True(sombres(f.NamePossession) > 10)
                  Assert.Equal(0, sombres(f.Percee))
                  f.Close()
              End Sub)
    End Sub

    <Fact>
    Public Sub GridWarnsThatItIsReadOnly()
        Preparer(1)
        Dim opened As List(Of String) = RunUi(
            Sub()
                Dim f As Collec.Accueil = Start()
                ' The handler is called directly with a typed letter, and exactly one form, the
                ' warning, must open.
                Appeler(f, "MonnaieDataGridView_KeyPress", f.MonnaieDataGridView, New KeyPressEventArgs("a"c))
                f.Close()
            End Sub, AddressOf Oui)
        Assert.Single(opened)
    End Sub

    <Fact>
    Public Sub RepairRemovesEmptyRecordsAndRenumbersDuplicates()
        Preparer(3)
        Ajouter("Collection Demo", 2, 2)
        ' A record with only its collection set is the empty row the repair must remove.
        Valeur("INSERT INTO Monnaie (COL_TYPE) VALUES ('Collection Demo')")
        RunUi(Sub()
                  Dim f As Collec.Accueil = Start()
                  Assert.True(f.Presence_Lignes_Vides())
                  Assert.True(f.Presence_Doublons())
                  f.Suppression_Lignes_vides()
                  f.Suppression_Doublons()
                  Assert.False(f.Presence_Lignes_Vides())
                  Assert.False(f.Presence_Doublons())
                  f.Close()
              End Sub, AddressOf Oui)
        ' Only the numbered records remain, and the duplicate numbers are moved to free ones, so
        ' the collection ends at 1 to 5.
        Assert.Equal({1, 2, 3, 4, 5}, Numeros("Collection Demo"))
        Assert.Equal(5L, CLng(Valeur("SELECT Seq FROM Sequence WHERE COL_TYPE = 'Collection Demo'")))
    End Sub

    <Fact>
    Public Sub FreemiumLimitRefusesTheSixtySecondRecord()
        ' With 61 records, asking for a new one is refused: the grid still holds 61 and at least
        ' one message opens.
        Preparer(61)
        Dim opened As List(Of String) = RunUi(
            Sub()
                Dim f As Collec.Accueil = Start()
                f.SaisirManuellementToolStripMenuItem.PerformClick()
                Assert.Equal(61, Lignes(f))
                f.Close()
            End Sub,
            Function(form) Click(form, "No", "Non", "OK"))
        Assert.Equal(61L, CLng(Valeur("SELECT COUNT(*) FROM Monnaie")))
        Assert.NotEmpty(opened)
    End Sub
End Class
