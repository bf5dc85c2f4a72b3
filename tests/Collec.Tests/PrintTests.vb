Imports System.Windows.Forms

' Prints through the real handlers to the PDF printer (stubs/install-printer.sh), read back with
' pdftotext; previews through their pages.
<Collection("ui")>
Public Class PrintTests

    ''' <summary>
    ''' This is the folder where the PDF printer writes; every helper reads from it, and it is
    ''' emptied before each print.
    ''' </summary>
    Private Const Sortie As String = "/tmp/collec-pdf"

    ' The text of each PDF printed by action, once count of them have arrived.
    Private Shared Function Imprimer(count As Integer, action As Action(Of Collec.Accueil), Optional messages As List(Of String) = Nothing) As List(Of String)
        ' The folder is emptied so the PDF count and "newest PDF" only refer to this print.
        For Each f As String In IO.Directory.GetFiles(Sortie)
            IO.File.Delete(f)
        Next
        RunUi(Sub()
                  Dim f As Collec.Accueil = Start()
                  action(f)
                  f.Close()
              End Sub,
              Function(form)
                  ' The toolbar's "Impressions" previews the record.
                  If TypeOf form Is Collec.Impression Then Return Click(form, "Aperçu")
                  If TypeOf form Is PrintPreviewDialog Then
                      ' Pump is called before Close so the preview has time to draw its pages.
                      Pump()
                      form.Close()
                      Return True
                  End If
                  ' Print dialogs are recognised by their English or French title and confirmed
                  ' with whichever print button they have.
                  If form.Text.StartsWith("Print") OrElse form.Text.StartsWith("Imprim") Then Return Click(form, "OK", "Print", "Imprimer")
                  If TypeOf form Is Collec.Options_Impression Then Return Click(form, "OK")
                  ' Only the messages outside the print dialogs are recorded, in the order they
                  ' open.
                  If messages IsNot Nothing Then messages.Add(Message(form))
                  Return Click(form, "OK", "Oui", "Yes")
              End Function)
        ' This polls every 200 ms for up to 60 s until count PDFs exist; if the timeout is
        ' reached, fewer texts come back and the caller's count assertions fail.
        Dim fin As Date = Now.AddSeconds(60)
        While IO.Directory.GetFiles(Sortie, "*.pdf").Length < count AndAlso Now < fin
            Threading.Thread.Sleep(200)
        End While
        ' A short pause before reading, so the newest file has finished being written.
        Threading.Thread.Sleep(500)
        ' Sorting by write time makes the index match the print order; for example, pdf(1) is the
        ' second record printed.
        Return IO.Directory.GetFiles(Sortie, "*.pdf").OrderBy(Function(p) IO.File.GetLastWriteTime(p)).Select(AddressOf Texte).ToList()
    End Function

    ' The newest PDF's first page, as an image of one pixel a point, and the box of a word on it.
    Private Shared Function Image() As Drawing.Bitmap
        Dim pdf As String = IO.Directory.GetFiles(Sortie, "*.pdf").OrderBy(Function(p) IO.File.GetLastWriteTime(p)).Last()
        ' At 72 dpi, one pixel is one PDF point, so pixel boxes can be compared with pdftotext's
        ' point coordinates; -singlefile writes page.png with no page suffix.
        Process.Start(New ProcessStartInfo("pdftoppm", "-r 72 -png -singlefile """ & pdf & """ " & Sortie & "/page") With {.UseShellExecute = False}).WaitForExit()
        ' The bytes are read into memory first, so the bitmap does not keep page.png open.
        Return New Drawing.Bitmap(New IO.MemoryStream(IO.File.ReadAllBytes(Sortie & "/page.png")))
    End Function

    Private Shared Function Mot(texte As String) As Drawing.RectangleF
        Dim pdf As String = IO.Directory.GetFiles(Sortie, "*.pdf").OrderBy(Function(p) IO.File.GetLastWriteTime(p)).Last()
        ' With -bbox, pdftotext writes each word of page 1 with its xMin/yMin/xMax/yMax box, in
        ' points.
        Dim outil As Process = Process.Start(New ProcessStartInfo("pdftotext", "-bbox -f 1 -l 1 """ & pdf & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        ' texte is placed into the pattern as it is, so it must be a whole word with no regex
        ' characters; the first matching word is the one used.
        Dim m = Text.RegularExpressions.Regex.Match(outil.StandardOutput.ReadToEnd(), "xMin=""([\d.]+)"" yMin=""([\d.]+)"" xMax=""([\d.]+)"" yMax=""([\d.]+)"">" & texte & "<")
        outil.WaitForExit()
        ' The invariant culture is needed to parse the dot decimals pdftotext writes, whatever the
        ' machine's culture is.
        Dim v = Enumerable.Range(1, 4).Select(Function(i) Single.Parse(m.Groups(i).Value, Globalization.CultureInfo.InvariantCulture)).ToArray()
        Return Drawing.RectangleF.FromLTRB(v(0), v(1), v(2), v(3))
    End Function

    ' The box of the pixels of the image that couleur picks, in the rows that hold at least
    ' parLigne of them.
    Private Shared Function Zone(image As Drawing.Bitmap, couleur As Func(Of Drawing.Color, Boolean), Optional parLigne As Integer = 1) As Drawing.Rectangle
        ' This goes through every pixel, groups the matches by row and drops rows with fewer than
        ' parLigne matches, so thin lines or anti-aliased text do not stretch the box.
        Dim points = (From x In Enumerable.Range(0, image.Width) From y In Enumerable.Range(0, image.Height) Where couleur(image.GetPixel(x, y)) Select New Drawing.Point(x, y)).GroupBy(Function(pt) pt.Y).Where(Function(g) g.Count() >= parLigne).SelectMany(Function(g) g).ToList()
        ' Right and bottom are exclusive, hence the +1: matches in x = 10..19 give Left 10 and
        ' Width 10; with no match at all, Min throws.
        Return Drawing.Rectangle.FromLTRB(points.Min(Function(pt) pt.X), points.Min(Function(pt) pt.Y), points.Max(Function(pt) pt.X) + 1, points.Max(Function(pt) pt.Y) + 1)
    End Function

    Private Shared Function Texte(pdf As String) As String
        Dim p As Process = Process.Start(New ProcessStartInfo("pdftotext", "-layout """ & pdf & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Dim t As String = p.StandardOutput.ReadToEnd()
        p.WaitForExit()
        Return t
    End Function

    Private Shared Function Pages(texte As String) As Integer
        ' pdftotext ends each page with a form feed, so the text after the last one is blank and
        ' is not counted; for example, "a\fb\f" gives 2.
        Return texte.Split(ChrW(12)).Count(Function(p) p.Trim() <> "")
    End Function

    ' After a preview, the record prints on one page: its image centred on the A4 page, its
    ' title in its green frame.
    <Fact>
    Public Sub TheCurrentRecordPrintsOnOnePage()
        Preparer(2)
        ' A plain red 200×100 image stored as record 1's front picture can be found on the printed
        ' page by its colour.
        Dim rouge As New Drawing.Bitmap(200, 100)
        Drawing.Graphics.FromImage(rouge).Clear(Drawing.Color.Red)
        Dim octets As New IO.MemoryStream()
        rouge.Save(octets, Drawing.Imaging.ImageFormat.Png)
        Valeur("UPDATE Monnaie SET Avers = ? WHERE Seq = 1", octets.ToArray())
        Dim pdf = Imprimer(1, Sub(f)
                                  ' The toolbar preview comes first (the handler picks Aperçu), so
                                  ' the test checks that printing still works after a preview.
                                  f.ToolStripButton10.PerformClick()
                                  f.ImprimerLaFicheCouranteToolStripMenuItem.PerformClick()
                              End Sub)
        Assert.Single(pdf)
        Assert.Equal(1, Pages(pdf(0)))
        Assert.Contains("Timbre 1", pdf(0))
        Assert.Contains("France", pdf(0))
        Assert.DoesNotContain("Timbre 2", pdf(0))
        Dim page As Drawing.Bitmap = Image()
        Dim timbre As Drawing.Rectangle = Zone(page, Function(c) c.R > 200 AndAlso c.G < 60 AndAlso c.B < 60)
        ' The centre must lie within 295 to 300 points, the middle of an A4 page; the width of 142
        ' to 146 points shows the 200-pixel image is drawn scaled.
        Assert.InRange(timbre.Left + timbre.Width / 2, 295, 300)
        Assert.InRange(timbre.Width, 142, 146)
        ' The green frame must contain the "n°" of the title, with 1 point allowed for rounding
        ' between pixels and text boxes.
        Dim cadre As Drawing.Rectangle = Zone(page, Function(c) c.G > 100 AndAlso c.R < 60 AndAlso c.B < 60)
        Dim titre As Drawing.RectangleF = Mot("n°")
        Assert.True(cadre.Top <= titre.Top + 1 AndAlso titre.Bottom <= cadre.Bottom + 1 AndAlso cadre.Left <= titre.Left + 1, cadre.ToString & " " & titre.ToString)
    End Sub

    <Fact>
    Public Sub EveryRecordOfTheListPrintsAPage()
        Preparer(2)
        Dim messages As New List(Of String)
        Dim pdf = Imprimer(2, Sub(f) f.ImprimerLesFichesDeLaListeToolStripMenuItem.PerformClick(), messages)
        ' The confirmation is matched on its exact text, including its two spaces, and it must be
        ' the first message.
        Assert.Contains("Confimez vous l'impression de  2 fiches ?", messages(0))
        Assert.Equal(2, pdf.Count)
        Assert.Contains("Timbre 1", pdf(0))
        Assert.Contains("Timbre 2", pdf(1))
        Assert.All(pdf, Sub(p) Assert.Equal(1, Pages(p)))
    End Sub

    ' A table longer than a page: the header and the title on each page, the pages numbered.
    <Fact>
    Public Sub TheTablePrintsOverSeveralPages()
        ' Seventy records are more than one page can hold, and the saved title must be repeated on
        ' every page.
        Preparer(70)
        SaveSetting("DataWh", "ListItem", "TIT", "Mes timbres")
        Dim texte As String = Imprimer(1, Sub(f) f.ImprimerToolStripMenuItem.PerformClick()).Single()
        Dim pages As String() = texte.Split(ChrW(12)).Where(Function(p) p.Trim() <> "").ToArray()
        Assert.True(pages.Length > 2)
        Assert.All(pages, Sub(p) Assert.Contains("Mes timbres", p))
        ' Each page's first "Page n" must count up from 1 with no gap, so a missing number or a
        ' page without one fails.
        Assert.Equal(Enumerable.Range(1, pages.Length).Select(Function(n) "Page " & n), pages.Select(Function(p) Text.RegularExpressions.Regex.Match(p, "Page \d+").Value))
        Assert.Contains("Num", pages(0))
        ' The line feed stops "Timbre 10" … "Timbre 19" from satisfying the check for "Timbre 1".
        Assert.Contains("Timbre 1" & vbLf, pages(0))
        Assert.DoesNotContain("Timbre 70", pages(0))
        ' The word boundary stops "Timbre 70" from satisfying the check for "Timbre 7".
        Assert.All(Enumerable.Range(1, 70), Sub(n) Assert.Matches("Timbre " & n & "\b", texte))
        ' The header's grey band holds the header's texts.
        Dim bande As Drawing.Rectangle = Zone(Image(), Function(c) c.R = c.G AndAlso c.G = c.B AndAlso c.R > 150 AndAlso c.R < 240, 200)
        Dim num As Drawing.RectangleF = Mot("Num")
        ' "Num" must sit inside the band's height and start less than 6 points right of its left
        ' edge.
        Assert.True(bande.Top <= num.Top + 1 AndAlso num.Bottom <= bande.Bottom + 1 AndAlso bande.Left <= num.Left AndAlso num.Left - bande.Left < 6, bande.ToString & " " & num.ToString)
    End Sub

    ' The previews from the toolbar's "Impressions" and the menu: their pages, and the record on each.
    <Fact>
    Public Sub ThePreviewsShowThePagesOfTheirPrint()
        Preparer(45)
        Dim fiches As New List(Of String)
        Dim tableau As Integer = 0
        Dim apercus As Integer = 0
        Dim paysage As Boolean = True
        ' The folder is emptied so that the final check can count exactly the one PDF from the
        ' print below.
        For Each pdf As String In IO.Directory.GetFiles(Sortie)
            IO.File.Delete(pdf)
        Next
        RunUi(Sub()
                  Dim f As Collec.Accueil = Start()
                  ' After a print, the previews draw their own pages and send none to the printer.
                  f.ImprimerLaFicheCouranteToolStripMenuItem.PerformClick()
                  ' Each record preview page records the particularity of the record shown, so the
                  ' test can see which record was drawn.
                  AddHandler f.pDoc.PrintPage, Sub() fiches.Add(f.TextBoxParticularite.Text)
                  ' The table's landscape page is drawn whole.
                  AddHandler f.MyPrintDocument.PrintPage,
                      Sub(s, e)
                          tableau += 1
                          ' paysage stays true only if every table page is wider than it is tall
                          ' and its drawable area covers the whole page width.
                          paysage = paysage AndAlso e.PageBounds.Width > e.PageBounds.Height AndAlso e.Graphics.VisibleClipBounds.Width >= e.PageBounds.Width
                      End Sub
                  f.ToolStripButton10.PerformClick()
                  ' Distinct lets the page handler run more than once, as long as every page shows
                  ' record 1.
                  Assert.Equal({"Timbre 1"}, fiches.Distinct())
                  f.AperçuAvantImpressionToolStripMenuItem.PerformClick()
                  f.Close()
              End Sub,
              Function(form)
                  If TypeOf form Is Collec.Impression Then
                      ' Choosing the record option makes the toolbar preview draw the record
                      ' rather than the table.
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
                  Return Click(form, "OK")
              End Function)
        ' Two previews are expected: one from the toolbar and one from the menu.
        Assert.Equal(2, apercus)
        Assert.True(tableau > 1)
        Assert.True(paysage)
        ' The 3 s wait gives any stray print time to reach the folder before the count.
        Threading.Thread.Sleep(3000)
        Assert.Single(IO.Directory.GetFiles(Sortie, "*.pdf"))
    End Sub
End Class
