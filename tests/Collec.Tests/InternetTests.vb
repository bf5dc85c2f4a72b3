Imports System.Windows.Forms

' A record made from a page of the stand-in site, through the site choice and the browser; the
' record's link opened in the browser.
<Collection("ui")>
Public Class InternetTests

    ''' <summary>
    ''' Each test serves a folder of one page through a local HTTP listener, then drives the
    ''' internet import. Importer clicks the menu item, answers the site choice with the page's
    ''' address, lets the browser load, presses the record button when it is enabled and returns the
    ''' browser's status text. Preparer(1) leaves one record, so the new one is expected as Seq 2.
    ''' The no-connection case runs after Using has disposed the listener.
    ''' </summary>
    Private Shared ReadOnly Dossier As String = IO.Path.Combine(IO.Path.GetTempPath(), "collec-site")

    Private Shared Function Site() As Net.HttpListener
        Preparer(1)
        ' The folder is rebuilt on every call, so it holds only timbre.html and absente.html is
        ' missing.
        If IO.Directory.Exists(Dossier) Then IO.Directory.Delete(Dossier, True)
        IO.Directory.CreateDirectory(Dossier)
        IO.File.WriteAllText(IO.Path.Combine(Dossier, "timbre.html"), "<html><head><title>Marianne de Luquet</title></head><body><p>Timbre de 1997</p></body></html>")
        Return Global.Serveur.Serveur.Demarrer(Dossier)
    End Function

    ''' <summary>
    ''' Every URL the tests type or compare starts with this prefix, page names appended.
    ''' </summary>
    Private Shared ReadOnly Adresse As String = "http://127.0.0.1:" & Global.Serveur.Serveur.PortParDefaut & "/"

    ' Opens item's import with the site choice answered with page; the browser's state, after
    ' its "Créer une fiche" when it is enabled.
    Private Shared Function Importer(page As String, messages As List(Of String)) As String
        Dim etat As String = ""
        RunUi(Sub()
                  Dim f As Collec.Accueil = Start()
                  f.ImporterDepuisInternetToolStripMenuItem.PerformClick()
                  f.Close()
              End Sub,
              Function(form)
                  If TypeOf form Is Collec.ChoixSite Then
                      Dim choix As Collec.ChoixSite = form
                      ' RadioAutre is selected so that the typed address, rather than a listed
                      ' site, is the one used.
                      choix.RadioAutre.Checked = True
                      choix.TextBoxAdresse.Text = Adresse & page
                      Return Click(form, "OK")
                  End If
                  If TypeOf form Is Collec.frm_Navigateur Then
                      Dim nav As Collec.frm_Navigateur = form
                      ' Pump lets the page load before the button's state and the status label are
                      ' read; when the button is disabled, nothing is created and etat holds the
                      ' browser's error status.
                      Pump()
                      If nav.ButtonImporter.Enabled Then nav.ButtonImporter.PerformClick()
                      etat = nav.LabelEtat.Text
                      form.Close()
                      Return True
                  End If
                  ' Any other dialog, such as the connection warning, is recorded and answered
                  ' with OK.
                  messages.Add(Message(form))
                  Return Click(form, "OK")
              End Function)
        Return etat
    End Function

    <Fact>
    Public Sub APageOfTheChosenSiteBecomesARecord()
        Using ecoute = Site()
            Dim etat As String = Importer("timbre.html", New List(Of String))
            Assert.Equal("Fiche n° 2 créée dans la collection Collection Demo", etat)
            Assert.Equal({1, 2}, Numeros("Collection Demo"))
            Assert.Equal("Marianne de Luquet", Valeur("SELECT Particularite FROM Monnaie WHERE Seq = 2"))
            Assert.Equal(Adresse & "timbre.html", Valeur("SELECT Lien FROM Monnaie WHERE Seq = 2"))
            ' The chosen address is also kept in the DataWh/ListItem/SITE setting.
            Assert.Equal(Adresse & "timbre.html", GetSetting("DataWh", "ListItem", "SITE", ""))
        End Using
    End Sub

    ' A missing page makes no record; without a connection the browser does not open.
    <Fact>
    Public Sub AMissingPageOrNoConnectionMakesNoRecord()
        Dim messages As New List(Of String)
        Using ecoute = Site()
            Assert.Contains("bloquée ou introuvable", Importer("absente.html", messages))
        End Using
        ' With the listener gone, the browser never appears, etat stays empty and the only message
        ' collected in the whole test is the connection warning; the missing page itself added
        ' none.
        Assert.Equal("", Importer("timbre.html", messages))
        Assert.Equal({"veuillez vous connecter à Internet."}, messages)
        Assert.Equal({1}, Numeros("Collection Demo"))
    End Sub

    <Fact>
    Public Sub TheRecordsLinkOpensInTheBrowser()
        Using ecoute = Site()
            Valeur("UPDATE Monnaie SET Lien = ? WHERE Seq = 1", Adresse & "timbre.html")
            Dim ouverte As String = ""
            RunUi(Sub()
                      Dim f As Collec.Accueil = Start()
                      Assert.Equal("+", f.ButtonEditer.Text)
                      ' The link box's click handler is invoked by name; the browser it opens must
                      ' show the stored address and the page's title.
                      Appeler(f, "txtLien_Click", f.txtLien, EventArgs.Empty)
                      f.Close()
                  End Sub,
                  Function(form)
                      Dim nav As Collec.frm_Navigateur = form
                      Pump()
                      ouverte = nav.TextBoxAdresse.Text & " | " & nav.LabelEtat.Text
                      form.Close()
                      Return True
                  End Function)
            Assert.Equal(Adresse & "timbre.html | Marianne de Luquet", ouverte)
        End Using
    End Sub
End Class
