Imports System.Windows.Forms

' About, the order and unlock dialogs, and the evaluation's limits staying in force.
<Collection("ui")>
Public Class HelpTests

    <Fact>
    Public Sub AboutShowsTheVersionAndTheEvaluation()
        Preparer()
        Dim titres As New List(Of String)
        RunUi(Sub()
                  Dim f As Collec.Accueil = Start()
                  f.ÀproposdeToolStripMenuItem.PerformClick()
                  f.Close()
              End Sub,
              Function(form)
                  titres.Add(form.Text)
                  Return Click(form, "OK")
              End Function)
        Assert.Equal({"A propos"}, titres)
    End Sub

    <Fact>
    Public Sub OrderOpensThePublishersOrderPage()
        Preparer()
        Dim adresse As String = Nothing
        RunUi(Sub()
                  Dim f As Collec.Accueil = Start()
                  f.ToolStripMenuItem5.PerformClick()
                  adresse = Clipboard.GetText()
                  f.Close()
              End Sub,
              Function(form)
                  Dim c As Collec.Commander = TryCast(form, Collec.Commander)
                  If c Is Nothing Then Return Click(form, "OK")
                  ' No browser can be started here: the page launcher gives the address to paste.
                  c.ButtonCommander.PerformClick()
                  c.Close()
                  Return True
              End Function)
        Assert.Equal("https://www.editeur-logiciel.example/commande.php", adresse)
    End Sub

    <Fact>
    Public Sub WrongUnlockCodeIsRefusedAndTheLimitsStay()
        Preparer(100)
        Dim messages As New List(Of String)
        RunUi(Sub()
                  Dim f As Collec.Accueil = Start()
                  f.DéverrouillageToolStripMenuItem.PerformClick()
                  Assert.False(f.vval())
                  ' Past 99 records the search stays refused.
                  f.ParChampsToolStripMenuItem.PerformClick()
                  f.Close()
              End Sub,
              Function(form)
                  Dim d As Collec.deve = TryCast(form, Collec.deve)
                  If d Is Nothing Then
                      messages.Add(form.Text)
                      Return Click(form, "OK", "No", "Non")
                  End If
                  d.TextBoxCode.Text = "1234-5678"
                  d.ButtonOK.PerformClick()
                  d.Close()
                  Return True
              End Function)
        Assert.Equal(2, messages.Count)
        Assert.Equal("Déverrouillage", messages(0))
    End Sub

    <Fact>
    Public Sub RegisteredVersionStopsNewRecordsPastItsLimit()
        Preparer(110)
        Dim messages As New List(Of String)
        RunUi(Sub()
                  Dim f As Collec.Accueil = Start()
                  f.STATUTLICENCE = 3
                  f.SaisirManuellementToolStripMenuItem.PerformClick()
                  f.Close()
              End Sub,
              Function(form)
                  messages.Add(form.Text)
                  Return Click(form, "No", "Non", "OK")
              End Function)
        Assert.Equal({"Limite atteinte"}, messages)
        Assert.Equal(110L, CLng(Valeur("SELECT COUNT(*) FROM Monnaie")))
    End Sub
End Class
