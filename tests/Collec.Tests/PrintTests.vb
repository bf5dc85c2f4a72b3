Imports System.Windows.Forms

' Prints through the real handlers to the PDF printer (stubs/install-printer.sh), read back with
' pdftotext; previews through their pages.
<Collection("ui")>
Public Class PrintTests

    Private Const Sortie As String = "/tmp/collec-pdf"

    ' The text of each PDF printed by action, once count of them have arrived.
    Private Shared Function Imprimer(count As Integer, action As Action(Of Collec.Accueil), Optional messages As List(Of String) = Nothing) As List(Of String)
        For Each f As String In IO.Directory.GetFiles(Sortie)
            IO.File.Delete(f)
        Next
        RunUi(Sub()
                  Dim f As Collec.Accueil = Start()
                  action(f)
                  f.Close()
              End Sub,
              Function(form)
                  If form.Text.StartsWith("Print") OrElse form.Text.StartsWith("Imprim") Then Return Click(form, "OK", "Print", "Imprimer")
                  If TypeOf form Is Collec.Options_Impression Then Return Click(form, "OK")
                  If messages IsNot Nothing Then messages.Add(Message(form))
                  Return Click(form, "OK", "Oui", "Yes")
              End Function)
        Dim fin As Date = Now.AddSeconds(60)
        While IO.Directory.GetFiles(Sortie, "*.pdf").Length < count AndAlso Now < fin
            Threading.Thread.Sleep(200)
        End While
        Threading.Thread.Sleep(500)
        Return IO.Directory.GetFiles(Sortie, "*.pdf").OrderBy(Function(p) IO.File.GetLastWriteTime(p)).Select(AddressOf Texte).ToList()
    End Function

    Private Shared Function Texte(pdf As String) As String
        Dim p As Process = Process.Start(New ProcessStartInfo("pdftotext", "-layout """ & pdf & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Dim t As String = p.StandardOutput.ReadToEnd()
        p.WaitForExit()
        Return t
    End Function

    Private Shared Function Pages(texte As String) As Integer
        Return texte.Split(ChrW(12)).Count(Function(p) p.Trim() <> "")
    End Function

    <Fact>
    Public Sub TheCurrentRecordPrintsOnOnePage()
        Preparer(2)
        Dim pdf = Imprimer(1, Sub(f) f.ImprimerLaFicheCouranteToolStripMenuItem.PerformClick())
        Assert.Single(pdf)
        Assert.Equal(1, Pages(pdf(0)))
        Assert.Contains("Timbre 1", pdf(0))
        Assert.Contains("France", pdf(0))
        Assert.DoesNotContain("Timbre 2", pdf(0))
    End Sub

    <Fact>
    Public Sub EveryRecordOfTheListPrintsAPage()
        Preparer(2)
        Dim messages As New List(Of String)
        Dim pdf = Imprimer(2, Sub(f) f.ImprimerLesFichesDeLaListeToolStripMenuItem.PerformClick(), messages)
        Assert.Contains("Confimez vous l'impression de  2 fiches ?", messages(0))
        Assert.Equal(2, pdf.Count)
        Assert.Contains("Timbre 1", pdf(0))
        Assert.Contains("Timbre 2", pdf(1))
        Assert.All(pdf, Sub(p) Assert.Equal(1, Pages(p)))
    End Sub

    ' A table longer than a page: the header and the title on each page, the pages numbered.
    <Fact>
    Public Sub TheTablePrintsOverSeveralPages()
        Preparer(70)
        SaveSetting("DataWh", "ListItem", "TIT", "Mes timbres")
        Dim texte As String = Imprimer(1, Sub(f) f.ImprimerToolStripMenuItem.PerformClick()).Single()
        Dim pages As String() = texte.Split(ChrW(12)).Where(Function(p) p.Trim() <> "").ToArray()
        Assert.True(pages.Length > 2)
        Assert.All(pages, Sub(p) Assert.Contains("Mes timbres", p))
        Assert.Equal(Enumerable.Range(1, pages.Length).Select(Function(n) "Page " & n), pages.Select(Function(p) Text.RegularExpressions.Regex.Match(p, "Page \d+").Value))
        Assert.Contains("Num", pages(0))
        Assert.Contains("Timbre 1" & vbLf, pages(0))
        Assert.DoesNotContain("Timbre 70", pages(0))
        Assert.All(Enumerable.Range(1, 70), Sub(n) Assert.Matches("Timbre " & n & "\b", texte))
    End Sub

    ' The previews from the toolbar's "Impressions" and the menu: their pages, and the record on each.
    <Fact>
    Public Sub ThePreviewsShowThePagesOfTheirPrint()
        Preparer(45)
        Dim fiches As New List(Of String)
        Dim tableau As Integer = 0
        Dim apercus As Integer = 0
        Dim choix As Integer = 0
        RunUi(Sub()
                  Dim f As Collec.Accueil = Start()
                  AddHandler f.pDoc.PrintPage, Sub() fiches.Add(f.TextBoxParticularite.Text)
                  AddHandler f.MyPrintDocument.PrintPage, Sub() tableau += 1
                  f.ToolStripButton10.PerformClick()
                  Assert.Equal({"Timbre 1"}, fiches.Distinct())
                  f.AperçuAvantImpressionToolStripMenuItem.PerformClick()
                  f.Close()
              End Sub,
              Function(form)
                  If TypeOf form Is Collec.Impression Then
                      CType(form, Collec.Impression).RadioFiche.Checked = True
                      Return Click(form, "Aperçu")
                  End If
                  If TypeOf form Is Collec.Options_Impression Then Return Click(form, "OK")
                  If TypeOf form Is PrintPreviewDialog Then
                      Pump()
                      apercus += 1
                      form.Close()
                      Return True
                  End If
                  Return False
              End Function)
        Assert.Equal(2, apercus)
        Assert.True(tableau > 1)
    End Sub
End Class
