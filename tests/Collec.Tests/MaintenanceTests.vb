Imports System.Windows.Forms

' Backup, restore and compaction of the database, from the "Outils" menu.
<Collection("ui")>
Public Class MaintenanceTests

    ''' <summary>
    ''' Each call gives a new name in the temp folder, made from a dash-less GUID with nom added as
    ''' a suffix; for example, ".mdb" gives "collec-" plus 32 hex digits plus ".mdb".
    ''' </summary>
    Private Shared Function Fichier(nom As String) As String
        Return IO.Path.Combine(IO.Path.GetTempPath(), "collec-" & Guid.NewGuid().ToString("N") & nom)
    End Function

    <Fact>
    Public Sub BackupThenRestoreBringsTheRecordsBack()
        ' The restore is checked against numbers 1 to 3 at the end, so those three records must
        ' exist before the backup is taken.
        Preparer(3)
        Dim copie As String = Fichier(".mdb")
        RunUi(Sub()
                  Dim f As Collec.Accueil = Start()
                  ' This menu item is the one that leads to the Sauvegarde dialog in this run, and
                  ' the backup is written to copie.
                  f.SQLQueryToolStripMenuItem.PerformClick()
                  f.Close()
              End Sub,
              Function(form)
                  Dim s As Collec.Sauvegarde = TryCast(form, Collec.Sauvegarde)
                  ' Any form other than Sauvegarde, such as a result message, is closed with OK.
                  If s Is Nothing Then Return Click(form, "OK")
                  s.TextBoxSauvegarde.Text = copie
                  s.ButtonSauvegarder.PerformClick()
                  Return True
              End Function)
        ' The table is emptied after the backup, so only the restore can bring the records back;
        ' the count of 0 below confirms this.
        Valeur("DELETE FROM Monnaie")
        Dim f2 As Collec.Accueil = Nothing
        RunUi(Sub()
                  f2 = Start()
                  Assert.Equal(0, f2.MonnaieBindingSource.Count)
                  f2.RestaurerLaBaseDeDonnéeToolStripMenuItem.PerformClick()
              End Sub,
              Function(form)
                  Dim s As Collec.Sauvegarde = TryCast(form, Collec.Sauvegarde)
                  ' The restore asks for a confirmation first (Yes) and then shows a message (OK).
                  If s Is Nothing Then Return Click(form, "Yes", "OK")
                  s.TextBoxRestauration.Text = copie
                  s.ButtonRestaurer.PerformClick()
                  Return True
              End Function)
        ' The program closes to restart on the restored database.
        Assert.True(f2.RESTAURE_EXIT)
        ' The restart must point at Collec.exe in the folder the tests run from.
        Assert.Equal(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Collec.exe"), Redemarrage())
        Assert.Equal({1, 2, 3}, Numeros("Collection Demo"))
    End Sub

    <Fact>
    Public Sub RestoreRefusesAFileThatIsNotADatabase()
        Preparer(2)
        Dim texte As String = Fichier(".mdb")
        ' A text file with the .mdb extension, so only its content can show that it is not a
        ' database.
        IO.File.WriteAllText(texte, "pas une base")
        Dim messages As New List(Of String)
        RunUi(Sub()
                  Dim f As Collec.Accueil = Start()
                  f.RestaurerLaBaseDeDonnéeToolStripMenuItem.PerformClick()
                  ' A refused restore must not set the exit-for-restart flag, so the form closes
                  ' the normal way.
                  Assert.False(f.RESTAURE_EXIT)
                  f.Close()
              End Sub,
              Function(form)
                  Dim s As Collec.Sauvegarde = TryCast(form, Collec.Sauvegarde)
                  If s Is Nothing Then
                      messages.Add(form.Text)
                      Return Click(form, "OK")
                  End If
                  s.TextBoxRestauration.Text = texte
                  s.ButtonRestaurer.PerformClick()
                  ' After the refusal the dialog stays open, so it is closed here.
                  s.Close()
                  Return True
              End Function)
        Assert.Single(messages)
        ' The two records are still there, which shows that the bad file did not replace the
        ' database.
        Assert.Equal({1, 2}, Numeros("Collection Demo"))
    End Sub

    <Fact>
    Public Sub CompactionKeepsEveryRecord()
        Preparer(5)
        ' This removes number 2 and leaves a gap; the final check shows that compaction keeps 1,
        ' 3, 4, 5 and does not renumber them.
        Valeur("DELETE FROM Monnaie WHERE Seq = 2")
        RunUi(Sub()
                  Dim f As Collec.Accueil = Start()
                  f.CompacterLaBaseDeDonnéesToolStripMenuItem.PerformClick()
                  Assert.True(f.DEJA_COMPACTEE)
                  Assert.Equal(4, f.MonnaieBindingSource.Count)
                  f.Close()
              End Sub, Function(form) Click(form, "OK"))
        Assert.Equal({1, 3, 4, 5}, Numeros("Collection Demo"))
        ' The compacted copy is a temporary file that must not remain in the data folder.
        Assert.False(IO.File.Exists(IO.Path.Combine(Dossier, "DataDBNV_compactee.mdb")))
    End Sub
End Class
