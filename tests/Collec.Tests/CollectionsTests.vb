Imports System.Windows.Forms

' The "Collection" menu: new, open, rename, delete, and the reset of the database.
<Collection("ui")>
Public Class CollectionsTests

    ' Fills a collection dialog as a user: the name, or the collection chosen in the list.
    Private Shared Function Repondre(nom As String, Optional choix As String = Nothing) As Func(Of Form, Boolean)
        Return Function(form)
                   Dim d As Collec.DialogueCollection = TryCast(form, Collec.DialogueCollection)
                   ' A form that is not a collection dialog, such as a confirmation or a message,
                   ' is closed with its Yes or OK button.
                   If d Is Nothing Then Return Click(form, "Yes", "OK")
                   ' When choix is Nothing the list selection is left alone, so a dialog that only
                   ' asks for a name is answered by the name alone.
                   If choix IsNot Nothing Then d.ListeCollections.SelectedItem = choix
                   d.TextBoxNom.Text = nom
                   Return Click(form, "OK")
               End Function
    End Function

    <Fact>
    Public Sub NewCollectionIsCreatedAndOpened()
        ' Preparer(2) leaves "Collection Demo" with records 1 and 2, as the rename test below
        ' counts; a new collection must still open with no records at all.
        Preparer(2)
        RunUi(Sub()
                  Dim f As Collec.Accueil = Start()
                  f.NouvelleCollectionToolStripMenuItem.PerformClick()
                  ' The new collection becomes current both in the form's field and in the text
                  ' box that shows it.
                  Assert.Equal("Timbres 2025", f.NOM_COLLEC_COURANTE)
                  Assert.Equal("Timbres 2025", f.TextBoxCollecCourante.Text)
                  Assert.Equal(0, f.MonnaieBindingSource.Count)
                  f.Close()
              End Sub, Repondre("Timbres 2025"))
        ' The current collection's name is also kept in the application settings under
        ' DataWh/ListItem/NCC, not only in the form.
        Assert.Equal("Timbres 2025", GetSetting("DataWh", "ListItem", "NCC", ""))
        ' The Sequence table holds each collection's last record number: a new collection gets a
        ' row at 0, while Collection Demo with records 1 and 2 holds 2.
        Assert.Equal(0L, CLng(Valeur("SELECT Seq FROM Sequence WHERE COL_TYPE = 'Timbres 2025'")))
    End Sub

    <Fact>
    Public Sub OpenFromTheCollectionNameShowsItsRecords()
        Preparer(2)
        ' Autre gets records 1 to 3, so opening it must show three rows rather than the two of
        ' Collection Demo.
        Ajouter("Autre", 1, 3)
        Dim dialogue As Collec.OuvrirCollection = Nothing
        RunUi(Sub()
                  Dim f As Collec.Accueil = Start()
                  ' The mouse-down handler is called by its name with a left click, as a user's
                  ' click on the current-collection box would raise it.
                  Appeler(f, "TextBoxCollecCourante_MouseDown", f.TextBoxCollecCourante, New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0))
                  Assert.Equal("Autre", f.NOM_COLLEC_COURANTE)
                  Assert.Equal(3, f.MonnaieBindingSource.Count)
                  ' The drop-down placement is for that call only.
                  Assert.False(dialogue.AppelTextBoxCollecCourante)
                  f.Close()
              End Sub,
              Function(form)
                  ' The dialog is kept so that the body can read its flag after the dialog has
                  ' been answered and closed.
                  dialogue = TryCast(form, Collec.OuvrirCollection)
                  ' An empty name with Autre as choix selects Autre in the list and confirms.
                  Return Repondre("", "Autre")(form)
              End Function)
    End Sub

    <Fact>
    Public Sub RenameTheCurrentCollection()
        Preparer(2)
        RunUi(Sub()
                  Dim f As Collec.Accueil = Start()
                  ' The dialog selects Collection Demo and types Europe; the current collection
                  ' must follow the new name and keep both records.
                  f.RenommerUneCollectionToolStripMenuItem.PerformClick()
                  Assert.Equal("Europe", f.NOM_COLLEC_COURANTE)
                  Assert.Equal(2, f.MonnaieBindingSource.Count)
                  f.Close()
              End Sub, Repondre("Europe", "Collection Demo"))
        ' The records move whole to the new name with their numbers 1 and 2 unchanged, and none
        ' stays under the old name.
        Assert.Equal({1, 2}, Numeros("Europe"))
        Assert.Empty(Numeros("Collection Demo"))
        ' The sequence row moves with the collection and keeps 2, so numbering goes on after the
        ' existing records.
        Assert.Equal(2L, CLng(Valeur("SELECT Seq FROM Sequence WHERE COL_TYPE = 'Europe'")))
    End Sub

    <Fact>
    Public Sub NameTakenOrEmptyIsRefused()
        Preparer(1)
        Ajouter("Autre", 1, 1)
        ' The handler reentered by each refusal message records that message's title here.
        Dim refus As New List(Of String)
        RunUi(Sub()
                  Dim f As Collec.Accueil = Start()
                  f.NouvelleCollectionToolStripMenuItem.PerformClick()
                  ' Both dialogs end cancelled, so the current collection must stay Collection
                  ' Demo.
                  f.RenommerUneCollectionToolStripMenuItem.PerformClick()
                  Assert.Equal("Collection Demo", f.NOM_COLLEC_COURANTE)
                  f.Close()
              End Sub,
              Function(form)
                  Dim d As Collec.DialogueCollection = TryCast(form, Collec.DialogueCollection)
                  If d Is Nothing Then
                      refus.Add(form.Text)
                      Return Click(form, "OK")
                  End If
                  ' A name in another case is the same name; an empty one is no name. Each is
                  ' refused, then the dialog is cancelled.
                  d.TextBoxNom.Text = If(TypeOf d Is Collec.NouvelleCollection, "autre", "  ")
                  ' Pressing OK raises the refusal message, which comes back into this handler, is
                  ' recorded in refus and closed; Annuler then cancels the dialog itself.
                  d.ButtonOK.PerformClick()
                  Return Click(form, "Annuler")
              End Function)
        ' One refusal for "autre" in the new-collection dialog, which clashes with Autre only by
        ' case, and one for the blank name in the rename dialog.
        Assert.Equal(2, refus.Count)
        ' Autre still holds exactly its one record after both refused attempts.
        Assert.Single(Numeros("Autre"))
    End Sub

    <Fact>
    Public Sub DeletingTheCurrentCollectionOpensAnother()
        Preparer(2)
        ' A second collection must exist so that deleting the current one leaves another to open.
        Ajouter("Autre", 1, 1)
        RunUi(Sub()
                  Dim f As Collec.Accueil = Start()
                  ' Deleting Collection Demo switches to the only remaining collection, Autre with
                  ' its single record.
                  f.SupprimerUneCollectionToolStripMenuItem.PerformClick()
                  Assert.Equal("Autre", f.NOM_COLLEC_COURANTE)
                  Assert.Equal(1, f.MonnaieBindingSource.Count)
                  f.Close()
              End Sub, Repondre("", "Collection Demo"))
        ' The deleted collection leaves no record behind in Monnaie.
        Assert.Equal(0L, CLng(Valeur("SELECT COUNT(*) FROM Monnaie WHERE COL_TYPE = 'Collection Demo'")))
        ' Valeur giving Nothing shows that no Sequence row is left for the deleted collection.
        Assert.Null(Valeur("SELECT Seq FROM Sequence WHERE COL_TYPE = 'Collection Demo'"))
        ' The stored current collection follows the switch to Autre.
        Assert.Equal("Autre", GetSetting("DataWh", "ListItem", "NCC", ""))
    End Sub

    <Fact>
    Public Sub ResetEmptiesTheDatabase()
        Preparer(3)
        Ajouter("Autre", 1, 1)
        ' NCC is set to Autre so the check at the end proves that a successful reset writes
        ' Collection Demo back.
        SaveSetting("DataWh", "ListItem", "NCC", "Autre")
        ' Without its empty template the reset fails, says so and leaves the records.
        Dim modele As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "TemplateDataDBNV.mdb")
        Dim messages As New List(Of String)
        ' The template is moved aside for the first run; the Finally puts it back even if an
        ' assertion inside RunUi fails, so the second run and later tests find it.
        IO.File.Move(modele, modele & ".absent")
        Try
            RunUi(Sub()
                      Dim f As Collec.Accueil = Start()
                      f.RéinitialiserLaBaseDeDonnéeToolStripMenuItem.PerformClick()
                      ' After the failed reset RESTAURE_EXIT stays False.
                      Assert.False(f.RESTAURE_EXIT)
                      f.Close()
                  End Sub,
                  Function(form)
                      messages.Add(Message(form))
                      ' Every prompt is confirmed, so the failure can only come from the missing
                      ' template and not from a refusal.
                      Return Click(form, "Yes", "OK")
                  End Function)
        Finally
            IO.File.Move(modele & ".absent", modele)
        End Try
        Assert.Contains(messages, Function(m) m.Contains("La réinitialisation de la base de données a échoué"))
        ' 3 prepared records plus 1 in Autre make 4, all still present after the failed reset.
        Assert.Equal(4L, CLng(Valeur("SELECT COUNT(*) FROM Monnaie")))
        ' This time the form is not closed by the test, and RunUi's returned list is kept for the
        ' count below.
        Dim opened As List(Of String) = RunUi(
            Sub()
                Dim f As Collec.Accueil = Start()
                f.RéinitialiserLaBaseDeDonnéeToolStripMenuItem.PerformClick()
            End Sub, Function(form) Click(form, "Yes", "OK"))
        ' The program starts again from its own file.
        Assert.Equal(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Collec.exe"), Redemarrage())
        Assert.Equal(2, opened.Count)
        ' The successful reset leaves Monnaie empty and sets the stored current collection back to
        ' Collection Demo.
        Assert.Equal(0L, CLng(Valeur("SELECT COUNT(*) FROM Monnaie")))
        Assert.Equal("Collection Demo", GetSetting("DataWh", "ListItem", "NCC", ""))
    End Sub

    <Fact>
    Public Sub ClosingSavesTheRecordUnlessTheDatabaseWasReplaced()
        Preparer(1)
        ' The first pass closes as usual; the second sets RESTAURE_EXIT as if the database had
        ' been replaced before closing.
        For Each remplacee As Boolean In {False, True}
            RunUi(Sub()
                      Dim f As Collec.Accueil = Start()
                      Saisir(f.TextBoxParticularite, "Modifiée " & remplacee.ToString)
                      f.RESTAURE_EXIT = remplacee
                      f.Close()
                  End Sub)
        Next
        ' Only the first pass's edit reaches the database: closing with RESTAURE_EXIT True does
        ' not save, so the single record keeps "Modifiée False".
        Assert.Equal("Modifiée False", Valeur("SELECT Particularite FROM Monnaie"))
    End Sub
End Class
