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
                  ' Every form shown is recorded, so the list proves About is the only one.
                  titres.Add(form.Text)
                  Return Click(form, "OK")
              End Function)
        Assert.Equal({"A propos"}, titres)
    End Sub

    ' The order page and the support's mail go to the desktop's opener through the shell.
    <Fact>
    Public Sub OrderOpensThePublishersOrderPageAndSupportWritesAMail()
        Preparer()
        EffacerOuvertures()
        RunUi(Sub()
                  Dim f As Collec.Accueil = Start()
                  ' This item opens the Commander dialog, whose button sends the order page to the
                  ' opener; the support item opens the mail directly.
                  f.ToolStripMenuItem5.PerformClick()
                  f.SupportTechniqueToolStripMenuItem.PerformClick()
                  f.Close()
              End Sub,
              Function(form)
                  Dim c As Collec.Commander = TryCast(form, Collec.Commander)
                  If c Is Nothing Then Return Click(form, "OK")
                  c.ButtonCommander.PerformClick()
                  c.Close()
                  ' The handler presses the order button, closes Commander itself and reports the
                  ' form as handled.
                  Return True
              End Function)
        ' First the order page, on the test server's default port, then the mail with its fixed
        ' subject and body, in that order.
        Assert.Equal({"https://127.0.0.1:" & Global.Serveur.Serveur.PortParDefaut & "/commande.php",
                      "mailto:contact@editeur.example?Subject=Logiciel Ma Collection de Timbres&Body=informations de déverrouillage : 5138003975C-L**X**1**5.00  (ne pas effacer svp)"}, Ouvertures())
    End Sub

    <Fact>
    Public Sub WrongUnlockCodeIsRefusedAndTheLimitsStay()
        ' 100 records is past the 99 at which the search is refused.
        Preparer(100)
        Dim messages As New List(Of String)
        RunUi(Sub()
                  Dim f As Collec.Accueil = Start()
                  f.DéverrouillageToolStripMenuItem.PerformClick()
                  ' The wrong code leaves vval() False.
                  Assert.False(f.vval())
                  ' Past 99 records the search stays refused.
                  f.ParChampsToolStripMenuItem.PerformClick()
                  f.Close()
              End Sub,
              Function(form)
                  Dim d As Collec.deve = TryCast(form, Collec.deve)
                  If d Is Nothing Then
                      messages.Add(form.Text)
                      ' Messages are closed with OK, or with No or Non where the form offers it.
                      Return Click(form, "OK", "No", "Non")
                  End If
                  ' A code the program does not accept.
                  d.TextBoxCode.Text = "1234-5678"
                  d.ButtonOK.PerformClick()
                  d.Close()
                  Return True
              End Function)
        ' Two messages: Déverrouillage after the code, then one for the refused search.
        Assert.Equal(2, messages.Count)
        Assert.Equal("Déverrouillage", messages(0))
    End Sub

    ' Past the freemium limit a copy and an import are refused; the purchase dialog, taken at
    ' each refusal, leaves the limit in force.
    <Fact>
    Public Sub CopyAndImportAreRefusedPastTheLimitEvenAfterThePurchaseDialog()
        ' 61 records is past the limit, so both the copy and the import are refused.
        Preparer(61)
        Dim classeur As String = IO.Path.Combine(IO.Path.GetTempPath(), "collec-limite.xlsx")
        ' A one-row workbook that the import would add if it were allowed.
        Using c As New ClosedXML.Excel.XLWorkbook()
            Dim feuille = c.AddWorksheet("Feuil1")
            feuille.Cell(1, 1).Value = "Désignation"
            feuille.Cell(2, 1).Value = "Marianne"
            c.SaveAs(classeur)
        End Using
        ' Counts the purchase dialogs shown.
        Dim achats As Integer = 0
        RunUi(Sub()
                  Dim f As Collec.Accueil = Start()
                  f.DupliquerTSMenu.PerformClick()
                  f.ImporterDepuisUnFichierExcelToolStripMenuItem.PerformClick()
                  f.Close()
              End Sub,
              Function(form)
                  If TypeOf form Is Collec.Commander Then
                      achats += 1
                      form.Close()
                      Return True
                  End If
                  If form.Text.StartsWith("Importer depuis") Then Return Choisir(form, classeur)
                  ' Confirmations get Yes or Oui, so each refusal goes on to the purchase dialog.
                  Return Click(form, "Yes", "Oui", "OK")
              End Function)
        ' One purchase dialog per refusal: the copy's and the import's.
        Assert.Equal(2, achats)
        ' Still 61: neither the copy nor the import added a record.
        Assert.Equal(61L, CLng(Valeur("SELECT COUNT(*) FROM Monnaie")))
    End Sub
End Class
