Imports System.Windows.Forms

' The program's start and close through the real main form.
<Collection("ui")>
Public Class StartTests

    <Fact>
    Public Sub FirstAndSecondStartOpenTheDemoCollection()
        ' Only the settings are reset; no database is prepared, so the first start creates its
        ' own.
        FreshSettings()
        ' The second start runs on what the first one left behind.
        For n As Integer = 1 To 2
            Dim opened As List(Of String) = RunUi(
                Sub()
                    Dim f As Collec.Accueil = Start()
                    Assert.Equal("Collection Demo", f.TextBoxCollecCourante.Text)
                    ' The grid's placeholder row for new entries is not counted.
                    Assert.Equal(0, f.MonnaieDataGridView.Rows.Cast(Of DataGridViewRow).Count(Function(r) Not r.IsNewRow))
                    Assert.True(f.PaysComboBox.Items.Count > 0)
                    Assert.True(f.ComboBoxEtat.Items.Count > 0)
                    Assert.False(f.DEMARRAGE)
                    f.Close()
                End Sub,
                Function(form)
                    ' Any dialog is closed without an answer and recorded, so the empty list below
                    ' proves none opened.
                    form.Close()
                    Return True
                End Function)
            ' No dialog opens on the way: the engine is found, so no download is offered.
            Assert.Empty(opened)
            ' Set after each start and close, the first as well as the second.
            Assert.Equal("Y", GetSetting("DataWh", "ListItem", "L-REUSSI", ""))
        Next
    End Sub

    <Fact>
    Public Sub MissingDatabaseFolderIsAskedForAgain()
        FreshSettings()
        Dim missing As String = IO.Path.Combine(IO.Path.GetTempPath(), "collec-missing-" & Guid.NewGuid().ToString("N"))
        Dim chosen As String = IO.Path.Combine(IO.Path.GetTempPath(), "collec-base-" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(chosen)
        ' The saved database folder names a path that was never created.
        SaveSetting("DataWh", "ListItem", "CHB", missing)
        Dim opened As List(Of String) = RunUi(
            Sub()
                Dim f As Collec.Accueil = Start()
                Assert.Equal(chosen, f.CHEMIN_BASE)
                f.Close()
            End Sub,
            Function(form)
                If TypeOf form Is Collec.ChangerChemin Then
                    ' A folder that does not exist is refused first.
                    If CType(form, Collec.ChangerChemin).TextBoxChemin.Text <> chosen Then
                        CType(form, Collec.ChangerChemin).TextBoxChemin.Text = chosen
                    End If
                    Return Click(form, "OK")
                End If
                ' Message boxes are accepted whether their button reads Yes, Oui or OK.
                Return Click(form, "Yes", "Oui", "OK")
            End Function)
        ' The first dialog answered is the refusal of the missing folder.
        Assert.Equal("Dossier introuvable ou inaccessible", opened(0))
        ' The chosen folder receives a new database file and becomes the saved folder.
        Assert.True(IO.File.Exists(IO.Path.Combine(chosen, "DataDBNV.mdb")))
        Assert.Equal(chosen, GetSetting("DataWh", "ListItem", "CHB", ""))
    End Sub

    ' A folder chosen while the program runs is the database folder from the next start on.
    <Fact>
    Public Sub AFolderChosenWhileRunningIsUsedFromTheNextStart()
        ' Three records in the usual data folder; the other folder gets a copy of the empty
        ' database.
        Preparer(3)
        Dim autre As String = IO.Path.Combine(IO.Path.GetTempPath(), "collec-base-" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(autre)
        IO.File.Copy(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "DataDBNV.mdb"), IO.Path.Combine(autre, "DataDBNV.mdb"))
        Dim messages As New List(Of String)
        ' The first run must start on the usual folder with 3 records, the second on the other
        ' folder with none.
        For Each attendu In {Tuple.Create(Dossier, 3), Tuple.Create(autre, 0)}
            RunUi(Sub()
                      Dim f As Collec.Accueil = Start()
                      ' Backslashes become forward slashes so that both forms of the path compare
                      ' equal.
                      Assert.Equal(attendu.Item1, f.CHEMIN_BASE.Replace("\", "/"))
                      Assert.Equal(attendu.Item2, f.MonnaieBindingSource.Count)
                      If attendu.Item1 = Dossier Then f.DossierBaseDeDonnéesToolStripMenuItem.PerformClick()
                      ' Choosing a folder does not change the path used in the current run.
                      Assert.Equal(attendu.Item1, f.CHEMIN_BASE.Replace("\", "/"))
                      f.Close()
                  End Sub,
                  Function(form)
                      ' The folder dialog gets the other folder; every other form is a message
                      ' whose text is recorded.
                      If TypeOf form Is Collec.ChangerChemin Then CType(form, Collec.ChangerChemin).TextBoxChemin.Text = autre
                      If Not TypeOf form Is Collec.ChangerChemin Then messages.Add(Message(form))
                      Return Click(form, "OK")
                  End Function)
        Next
        ' The only message across both runs is the notice that the folder takes effect at the next
        ' start.
        Assert.Equal({"Le nouveau dossier sera pris en compte au prochain démarrage."}, messages)
    End Sub
End Class
