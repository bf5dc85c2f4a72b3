Imports System.Windows.Forms

' The editors of the lists, from the "Administration des données" menu and the "+" buttons.
<Collection("ui")>
Public Class ListsTests

    ''' <summary>
    ''' Returns the second column of every row bound to a combo box, which the tests read as the
    ''' list's values. Each test starts the main form with one record, opens a list editor from a
    ''' menu item or a numbered button, and acts in the dialog callback by adding values (Ajouter,
    ''' Taper), renaming or deleting them. The combo boxes and the tables are then compared with the
    ''' expected values. Dialogs that are not editors are message boxes, answered with the listed
    ''' buttons.
    ''' </summary>
    Private Shared Function Valeurs(combo As ComboBox) As List(Of String)
        Return combo.Items.Cast(Of DataRowView).Select(Function(r) r(1).ToString).ToList()
    End Function

    ' Adds a value in an editor as a user does, saves and closes it.
    Private Shared Function Ajouter(valeur As String) As Func(Of Form, Boolean)
        ' Any dialog other than the editor is answered with OK or Yes; the value goes straight
        ' into the current cell of the row ButtonAjouter added, and is saved before closing.
        Return Function(form)
                   Dim ed As Collec.EditeurListe = TryCast(form, Collec.EditeurListe)
                   If ed Is Nothing Then Return Click(form, "OK", "Yes")
                   ed.ButtonAjouter.PerformClick()
                   ed.Grille.CurrentCell.Value = valeur
                   ed.ButtonEnregistrer.PerformClick()
                   ed.Close()
                   Return True
               End Function
    End Function

    <Fact>
    Public Sub EachEditorAddsToItsListAndTheMainFormReloadsIt()
        Preparer(1)
        RunUi(Sub()
                  Dim f As Collec.Accueil = Start()
                  ' Each tuple pairs a menu item, the combo box it feeds and a name that is at
                  ' once the table, its column and the editor's DataMember, so one loop checks six
                  ' lists.
                  Dim cas = {Tuple.Create(Of ToolStripItem, ComboBox, String)(f.PaysToolStripMenuItem1, f.PaysComboBox, "Pays"),
                             Tuple.Create(Of ToolStripItem, ComboBox, String)(f.DeviseToolStripMenuItem1, f.DevisesComboBox, "Devises"),
                             Tuple.Create(Of ToolStripItem, ComboBox, String)(f.MatièreToolStripMenuItem1, f.MatièreComboBox, "Matière"),
                             Tuple.Create(Of ToolStripItem, ComboBox, String)(f.CouleurToolStripMenuItem1, f.CouleurComboBox, "Couleur"),
                             Tuple.Create(Of ToolStripItem, ComboBox, String)(f.CatégorieToolStripMenuItem, f.ComboBoxCategorie, "Categorie"),
                             Tuple.Create(Of ToolStripItem, ComboBox, String)(f.EtatToolStripMenuItem, f.ComboBoxEtat, "Etat")}
                  For Each c In cas
                      c.Item1.PerformClick()
                      ' Pump lets the main form reload the combo after the editor closes, before
                      ' its items are read.
                      Pump()
                      Assert.Contains("Nouveau " & c.Item3, Valeurs(c.Item2))
                      Assert.Equal(1L, CLng(Valeur("SELECT COUNT(*) FROM [" & c.Item3 & "] WHERE [" & c.Item3 & "] = ?", "Nouveau " & c.Item3)))
                  Next
                  ' The record still shows its own country.
                  Assert.Equal("France", f.PaysComboBox.Text)
                  f.Close()
              End Sub,
              Function(form)
                  Dim ed As Collec.EditeurListe = TryCast(form, Collec.EditeurListe)
                  ' The value is built from the editor's DataMember, so the callback need not know
                  ' which menu item opened it.
                  Return Ajouter("Nouveau " & If(ed Is Nothing, "", ed.Liste.DataMember))(form)
              End Function)
    End Sub

    ' Types a value into the editor's current cell and presses Enter, as a user does.
    Private Shared Sub Taper(ed As Collec.EditeurListe, valeur As String)
        ' Typing into the editing control and pressing Enter goes through the grid's own commit
        ' path, as a keystroke does; ProcessDialogKey is protected, hence reflection.
        ed.Grille.BeginEdit(True)
        ed.Grille.EditingControl.Text = valeur
        GetType(DataGridView).GetMethod("ProcessDialogKey", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(ed.Grille, {Keys.Enter})
        Pump(2)
    End Sub

    ' Adding, editing and deleting leave the other values alone, a value added then deleted
    ' before closing included.
    <Fact>
    Public Sub EditorChangesOnlyTheValueWorkedOn()
        Preparer(1)
        RunUi(Sub()
                  Dim f As Collec.Accueil = Start()
                  f.PaysToolStripMenuItem1.PerformClick()
                  Pump()
                  Assert.Equal({"Andorre", "Belgique", "France", "Helvetia"}, Valeurs(f.PaysComboBox).OrderBy(Function(v) v))
                  f.Close()
              End Sub,
              Function(form)
                  Dim ed As Collec.EditeurListe = TryCast(form, Collec.EditeurListe)
                  If ed Is Nothing Then Return Click(form, "OK", "Yes")
                  ' Luxembourg is added then deleted, Suisse is renamed Helvetia and Monaco is
                  ' deleted; the expected four values, Andorre only once, show the other values
                  ' were left alone.
                  For Each valeur As String In {"Luxembourg", "Andorre"}
                      ed.ButtonAjouter.PerformClick()
                      Taper(ed, valeur)
                      ed.ButtonEnregistrer.PerformClick()
                  Next
                  ed.Liste.Position = ed.Liste.Find("Pays", "Suisse")
                  Taper(ed, "Helvetia")
                  ed.ButtonEnregistrer.PerformClick()
                  For Each valeur As String In {"Monaco", "Luxembourg"}
                      ed.Liste.Position = ed.Liste.Find("Pays", valeur)
                      ed.ButtonSupprimer.PerformClick()
                  Next
                  ed.Close()
                  Return True
              End Function)
        ' group_concat over the ordered subquery reads the table itself, so the check covers what
        ' was saved, not only the combo.
        Assert.Equal("Andorre,Belgique,France,Helvetia", Valeur("SELECT group_concat(Pays) FROM (SELECT Pays FROM Pays ORDER BY Pays)"))
    End Sub

    <Fact>
    Public Sub PlusButtonOpensTheEditorAndRefusesAnEmptyOrPresentValue()
        Preparer(1)
        Dim messages As New List(Of String)
        RunUi(Sub()
                  Dim f As Collec.Accueil = Start()
                  f.Button9.PerformClick()
                  f.Close()
              End Sub,
              Function(form)
                  Dim ed As Collec.EditeurListe = TryCast(form, Collec.EditeurListe)
                  If ed Is Nothing Then
                      messages.Add(form.Text)
                      Return Click(form, "OK", "No", "Non")
                  End If
                  ' neuf repeats a present value and " " is blank, so each save shows a box, two
                  ' titles in all. Refilling Categorie and clearing MODIF_TABLE after each try
                  ' discards the refused row before the next try and the close.
                  For Each valeur As String In {"neuf", " "}
                      ed.ButtonAjouter.PerformClick()
                      ed.Grille.CurrentCell.Value = valeur
                      ed.ButtonEnregistrer.PerformClick()
                      ed.Adaptateur.Fill(ed.MonnaieDBDataSet.Categorie)
                      ed.MODIF_TABLE = False
                  Next
                  ed.Close()
                  Return True
              End Function)
        Assert.Equal(2, messages.Count)
        Assert.Equal(3L, CLng(Valeur("SELECT COUNT(*) FROM Categorie")))
    End Sub

    <Fact>
    Public Sub UnusedValuesAreDeletedAndUsedOnesKept()
        Preparer(1)
        RunUi(Sub()
                  Dim f As Collec.Accueil = Start()
                  f.Button6.PerformClick()
                  f.Close()
              End Sub,
              Function(form)
                  Dim ed As Collec.EditeurListe = TryCast(form, Collec.EditeurListe)
                  ' The confirmation is answered Yes, so the deletion of unused values goes ahead.
                  If ed Is Nothing Then Return Click(form, "Yes", "OK")
                  ed.ButtonNonUtilises.PerformClick()
                  ed.Close()
                  Return True
              End Function)
        ' France is the country of the record; the other countries go.
        Assert.Equal("France", Valeur("SELECT Pays FROM Pays"))
        Assert.Equal(1L, CLng(Valeur("SELECT COUNT(*) FROM Pays")))
    End Sub

    <Fact>
    Public Sub SerieEditorAddsASerie()
        Preparer(1)
        RunUi(Sub()
                  Dim f As Collec.Accueil = Start()
                  f.Button4.PerformClick()
                  Pump()
                  Assert.Contains("Europa", f.ComboSerie.Items.Cast(Of DataRowView).Select(Function(r) r("Serie").ToString))
                  f.Close()
              End Sub,
              Function(form)
                  Dim s As Collec.Serie = TryCast(form, Collec.Serie)
                  If s Is Nothing Then Return Click(form, "Yes", "OK")
                  s.BindingNavigatorAddNewItem.PerformClick()
                  ' The user clicks the new row and types the series.
                  s.SerieDataGridView.CurrentCell = s.SerieDataGridView.Rows(s.SerieDataGridView.RowCount - 1).Cells(0)
                  s.SerieDataGridView.CurrentCell.Value = "Europa"
                  s.SerieBindingNavigatorSaveItem.PerformClick()
                  s.Close()
                  Return True
              End Function)
        Assert.Equal(1L, CLng(Valeur("SELECT COUNT(*) FROM Serie WHERE Serie = 'Europa'")))
    End Sub

    ' The series editor says what it cannot write: a deletion the database refuses (a trigger
    ' stands for the engine's refusal), and, before clearing the unused series, an edit that
    ' repeats a series, which stays to be saved.
    <Fact>
    Public Sub SerieEditorReportsWhatItCannotWrite()
        Preparer(1)
        ' Two series give each opening of the editor a row to work on; the trigger aborts any
        ' deletion of Europa.
        Valeur("INSERT INTO Serie (Serie) VALUES ('Europa'), ('Marianne')")
        Valeur("CREATE TRIGGER refus BEFORE DELETE ON Serie WHEN OLD.Serie = 'Europa' BEGIN SELECT RAISE(ABORT, 'refusé'); END")
        Dim messages As New List(Of String)
        Dim ouvertures As Integer = 0
        Dim aEnregistrer As Boolean
        RunUi(Sub()
                  Dim f As Collec.Accueil = Start()
                  f.SériesToolStripMenuItem.PerformClick()
                  ' The item is clicked twice; the callback tells the two openings apart by the
                  ' ouvertures counter.
                  f.SériesToolStripMenuItem.PerformClick()
                  f.Close()
              End Sub,
              Function(form)
                  Dim s As Collec.Serie = TryCast(form, Collec.Serie)
                  If s Is Nothing Then
                      messages.Add(Message(form))
                      Return Click(form, "OK", "No")
                  End If
                  ouvertures += 1
                  Dim ligne = s.SerieDataGridView.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(0).Value) = If(ouvertures = 1, "Europa", "Marianne"))
                  s.SerieDataGridView.CurrentCell = ligne.Cells(0)
                  If ouvertures = 1 Then
                      ' First opening: deleting Europa hits the trigger, and the editor reports La
                      ' suppression a échoué.
                      s.BindingNavigatorDeleteItem.PerformClick()
                  Else
                      ' Second opening: Marianne is renamed Europa, a repeated value;
                      ' ToolStripButton1 reports it, and MODIF_TABLE still True shows the edit is
                      ' kept, unsaved.
                      s.SerieDataGridView.BeginEdit(True)
                      s.SerieDataGridView.EditingControl.Text = "Europa"
                      s.SerieDataGridView.EndEdit()
                      s.ToolStripButton1.PerformClick()
                      aEnregistrer = s.MODIF_TABLE
                  End If
                  s.Close()
                  Return True
              End Function)
        Assert.Equal(2, ouvertures)
        Assert.Contains(messages, Function(m) m.Contains("La suppression a échoué"))
        Assert.Contains(messages, Function(m) m.Contains("Valeur vide ou déja existante"))
        Assert.True(aEnregistrer)
        ' Both series remain: Europa because its deletion was refused, Marianne because the rename
        ' was never written.
        Assert.Equal(2L, CLng(Valeur("SELECT COUNT(*) FROM Serie WHERE Serie IN ('Europa', 'Marianne')")))
    End Sub
End Class
