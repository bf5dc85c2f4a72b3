Imports System.Windows.Forms

' The publisher's server, through its stand-in: reports, the new version, the internal base.
<Collection("ui")>
Public Class ServerTests

    Private Shared ReadOnly Dossier As String = IO.Path.Combine(IO.Path.GetTempPath(), "collec-serveur")

    ' A fresh database and a fresh server folder, the server started (it names itself in the settings).
    Private Shared Function Serveur(Optional records As Integer = 0) As Net.HttpListener
        Preparer(records)
        ' Emptied so that files a previous test left do not change what is served.
        If IO.Directory.Exists(Dossier) Then IO.Directory.Delete(Dossier, True)
        ' The caller owns the listener; disposing or closing it stops the server.
        Return Global.Serveur.Serveur.Demarrer(Dossier)
    End Function

    ''' <summary>
    ''' Polls the condition, pumping about 50 ms of messages between checks, for up to 15 seconds;
    ''' it never fails by itself, so the assertions that follow decide.
    ''' </summary>
    Private Shared Sub Attendre(condition As Func(Of Boolean))
        Dim fin As Date = Now.AddSeconds(15)
        While Not condition() AndAlso Now < fin
            Pump(5)
        End While
    End Sub

    <Fact>
    Public Sub TheStartIsReportedAndANewerVersionIsAnnouncedAndDownloaded()
        Using ecoute = Serveur()
            ' 5.10 is newer than the running version, so it is announced.
            IO.File.WriteAllText(IO.Path.Combine(Dossier, "version.txt"), "5.10" & vbCrLf)
            IO.File.WriteAllText(IO.Path.Combine(Dossier, "Setup-Collec.exe"), "installateur")
            Dim messages As New List(Of String)
            RunUi(Sub()
                      Dim f As Collec.Accueil = Start()
                      Attendre(Function() f.ToolStripNewVersionDispo.Visible)
                      Assert.Equal("5.10", f.NEW_VERSION)
                      f.ToolStripNewVersionDispo.PerformClick()
                      f.Close()
                  End Sub,
                  Function(form)
                      messages.Add(Message(form))
                      Return Click(form, "OK")
                  End Function)
            Assert.Contains(messages, Function(m) m.Contains("La version 5.10 a été téléchargée"))
            ' The downloaded installer is saved under the temp folder's "sc" folder with the
            ' version in its name.
            Assert.Equal("installateur", IO.File.ReadAllText(IO.Path.Combine(IO.Path.GetTempPath(), "sc", "Setup-Collec-5.10.exe")))
            Dim rapports As String = IO.File.ReadAllText(IO.Path.Combine(Dossier, "rapports.txt"))
            ' Each reported event is written with a tab after its name.
            Assert.Contains("DEBUT_Lancement" & vbTab, rapports)
            Assert.Contains("Premier_lancement_64bit" & vbTab, rapports)
        End Using
    End Sub

    ' An equal version is not announced; with the server gone, the start goes on and the
    ' internal base asks for a connection.
    <Fact>
    Public Sub AnEqualVersionOrNoServerAnnouncesNothing()
        ' Not in a Using block, because the second pass closes the listener partway through the
        ' loop.
        Dim ecoute = Serveur()
        IO.File.WriteAllText(IO.Path.Combine(Dossier, "version.txt"), "5.00")
        Dim messages As New List(Of String)
        For Each present As Boolean In {True, False}
            If Not present Then ecoute.Close()
            RunUi(Sub()
                      Dim f As Collec.Accueil = Start()
                      Pump(100)
                      Assert.False(f.ToolStripNewVersionDispo.Visible)
                      ' The connection check follows the server: true while it listens, false once
                      ' closed.
                      Assert.Equal(present, f.IsConnectedToInternet())
                      If Not present Then f.ToolStripButton12.PerformClick()
                      f.Close()
                  End Sub,
                  Function(form)
                      messages.Add(Message(form))
                      Return Click(form, "OK")
                  End Function)
        Next
        ' Over both passes only one message appears: the internal base's request for a connection
        ' in the pass without a server.
        Assert.Equal({"veuillez vous connecter à Internet afin de télécharger la base de données interne"}, messages)
    End Sub

    <Fact>
    Public Sub TheInternalBaseIsDownloadedAndTheChosenStampsAdded()
        ' The collection is empty: the stamps are numbered from 1.
        Using ecoute = Serveur()
            Dim messages As New List(Of String)
            RunUi(Sub()
                      Dim f As Collec.Accueil = Start()
                      f.ImporterDepuisLaBaseInterneToolStripMenuItem.PerformClick()
                      ' The import runs in the background, so the test waits for the message
                      ' saying stamps were added.
                      Attendre(Function() messages.Any(Function(m) m.Contains("ajouté")))
                      Assert.True(IO.File.Exists(f.BaseInterne))
                      Assert.Equal(2, f.MonnaieDataGridView.RowCount)
                      ' The same base on the server: nothing to change.
                      f.VérifierLaPrésenceDuneNouvelleVersionToolStripMenuItem.PerformClick()
                      Attendre(Function() messages.Any(Function(m) m.Contains("à jour")))
                      f.SupprimerToolStripMenuItem.PerformClick()
                      Assert.False(IO.File.Exists(f.BaseInterne))
                      f.Close()
                  End Sub,
                  Function(form)
                      If TypeOf form Is Collec.ExtractTimbres Then
                          Dim choix As Collec.ExtractTimbres = form
                          ' The server's internal base offers three stamps; the first and the
                          ' third are chosen.
                          Assert.Equal(3, choix.Grille.RowCount)
                          choix.Grille.ClearSelection()
                          choix.Grille.Rows(0).Selected = True
                          choix.Grille.Rows(2).Selected = True
                          Click(form, "Ajouter à la collection")
                          form.Close()
                          Return True
                      End If
                      ' Returning False leaves the download form alone; RunUi forgets it, so it is
                      ' looked at again on the next tick and not recorded.
                      If TypeOf form Is Collec.TelechargerBase Then Return False
                      messages.Add(Message(form))
                      Return Click(form, "OK", "Oui", "Yes")
                  End Function)
            Assert.Contains(messages, Function(m) m.Contains("2 timbre(s) ajouté(s) à la collection Collection Demo"))
            ' The collection was empty, so the two added stamps are numbered 1 and 2.
            Assert.Equal({1, 2}, Numeros("Collection Demo"))
            ' Seq 2 holds the second chosen stamp, the third row offered.
            Assert.Equal("Marianne de Gandon", Valeur("SELECT Particularite FROM Monnaie WHERE Seq = 2"))
        End Using
    End Sub
End Class
