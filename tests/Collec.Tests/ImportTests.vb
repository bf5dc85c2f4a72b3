Imports System.Windows.Forms
Imports ClosedXML.Excel

' A list imported from a spreadsheet, through each menu item, into the grid and the lookup lists.
<Collection("ui")>
Public Class ImportTests

    ''' <summary>
    ''' Each test resets the data with Preparer, writes a workbook to the single path Fichier with
    ''' Ecrire, then runs an import menu item through Importer. Importer starts the main form,
    ''' clicks the item, answers the file dialog with Fichier and records the text of every other
    ''' dialog. Results are checked three ways: the collected messages, the live form handed to a
    ''' verifier before it closes, and the stored rows read back by Designations. Each test
    ''' overwrites the workbook its predecessor left at the shared path.
    ''' </summary>
    Private Shared ReadOnly Fichier As String = IO.Path.Combine(IO.Path.GetTempPath(), "collec-import.xlsx")

    ' A sheet with the given rows, from row 1.
    Private Shared Sub Ecrire(ParamArray lignes()() As Object)
        Using classeur As New XLWorkbook()
            Dim feuille = classeur.AddWorksheet("Feuil1")
            ' Indexes in lignes are zero-based while ClosedXML cells are one-based, hence the +1
            ' on both; rows may differ in length, and a call with no rows saves a sheet with
            ' nothing in it.
            For r As Integer = 0 To lignes.Length - 1
                For c As Integer = 0 To lignes(r).Length - 1
                    feuille.Cell(r + 1, c + 1).Value = XLCellValue.FromObject(lignes(r)(c))
                Next
            Next
            ' Saving replaces whatever Fichier held, including the plain-text file one test writes
            ' to that path.
            classeur.SaveAs(Fichier)
        End Using
    End Sub

    ''' <summary>
    ''' A header row, then three records; Qt neuf holds numbers, so the quantities read back by
    ''' Designations are 2, 1 and 3.
    ''' </summary>
    Private Shared ReadOnly Liste()() As Object = {
        New Object() {"Désignation", "Pays", "Thème", "Qt neuf"},
        New Object() {"Marianne", "France", "Portraits", 2},
        New Object() {"Macareux", "Islande", "Oiseaux", 1},
        New Object() {"Cathédrale", "France", "Monuments", 3}}

    ' Runs the import of Fichier from item, answering its file dialog; the messages it shows.
    Private Shared Function Importer(item As Func(Of Collec.Accueil, ToolStripMenuItem), Optional verifier As Action(Of Collec.Accueil) = Nothing) As List(Of String)
        ' Filled by the dialog callback with the message of every dialog except the file chooser,
        ' in the order the callback sees them.
        Dim messages As New List(Of String)
        RunUi(Sub()
                  Dim f As Collec.Accueil = Start()
                  ' verifier runs after the click but before Close, so it sees the grid and combo
                  ' boxes as the import left them.
                  item(f).PerformClick()
                  If verifier IsNot Nothing Then verifier(f)
                  f.Close()
              End Sub,
              Function(form)
                  ' The file dialog is recognised only by its title prefix and is answered with
                  ' Fichier; any other dialog is recorded, then answered with OK or No.
                  If form.Text.StartsWith("Importer depuis") Then Return Choisir(form, Fichier)
                  messages.Add(Message(form))
                  Return Click(form, "OK", "No")
              End Function)
        Return messages
    End Function

    Private Shared Function Designations() As List(Of String)
        ' Reads the records straight from the database rather than from the form, using the test
        ' connection string and the collection Collection Demo.
        Dim ds As New Collec.MonnaieDBDataSet()
        Dim a As New Collec.MonnaieDBDataSetTableAdapters.MonnaieTableAdapter()
        a.Connection.ConnectionString = Connexion
        a.FillByCOLLECTYPE(ds.Monnaie, "Collection Demo")
        ' Ordered by Seq, so the list follows import order; for Liste's first record the row reads
        ' Marianne/France/Portraits/2, which shows Désignation lands in Particularite and Thème in
        ' Matière.
        Return ds.Monnaie.Rows.Cast(Of DataRow).OrderBy(Function(r) r("Seq")).Select(Function(r) CStr(r("Particularite") & "/" & r("Pays") & "/" & r("Matière") & "/" & r("Qtite"))).ToList()
    End Function

    Private Shared Sub ListeImportee(f As Collec.Accueil)
        ' Three data rows give a RowCount of 3, so the header row is not imported as a record; the
        ' combo checks show that the lookup lists include values taken from the sheet.
        Assert.Equal(3, f.MonnaieDataGridView.RowCount)
        Assert.Contains("Islande", f.PaysComboBox.Items.Cast(Of Object).Select(Function(i) f.PaysComboBox.GetItemText(i)))
        Assert.Contains("Oiseaux", f.MatièreComboBox.Items.Cast(Of Object).Select(Function(i) f.MatièreComboBox.GetItemText(i)))
    End Sub

    <Fact>
    Public Sub ExcelImportFillsTheGridAndTheLists()
        Preparer()
        Ecrire(Liste)
        Dim messages = Importer(Function(f) f.ImporterDepuisUnFichierExcelToolStripMenuItem, AddressOf ListeImportee)
        Assert.Contains(messages, Function(m) m.Contains("3 ligne(s) importée(s)"))
        Assert.Equal({"Marianne/France/Portraits/2", "Macareux/Islande/Oiseaux/1", "Cathédrale/France/Monuments/3"}, Designations())
    End Sub

    ' Row 1 holds only a title: the header is read on row 2.
    <Fact>
    Public Sub OfficeImportFindsTheHeaderOnTheSecondRow()
        Preparer()
        ' The expected message and designations match the Excel test, so the title row is neither
        ' taken as the header nor imported as a record.
        Ecrire({New Object() {"", "Ma liste"}}.Concat(Liste).ToArray())
        Dim messages = Importer(Function(f) f.ImporterDepuisOpenOfficeCalcToolStripMenuItem, AddressOf ListeImportee)
        Assert.Contains(messages, Function(m) m.Contains("3 ligne(s) importée(s)"))
        Assert.Equal({"Marianne/France/Portraits/2", "Macareux/Islande/Oiseaux/1", "Cathédrale/France/Monuments/3"}, Designations())
    End Sub

    ' On a French machine Calc shows 12.5 as "12,5": the status bar's total keeps the decimals.
    <Fact>
    Public Sub FrenchAmountsFromCalcKeepTheirDecimalsInTheTotal()
        Preparer()
        Ecrire(New Object() {"Désignation", "Prix neuf", "Qt neuf", "Possession"}, New Object() {"Marianne", 12.5, 2, "oui"})
        Importer(Function(f)
                     ' Set in the item selector, in the same UI action as the click and just
                     ' before it, so the import runs under fr-FR; the expected 25 € is 12.5 times
                     ' the quantity of 2.
                     Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("fr-FR")
                     Return f.ImporterDepuisOpenOfficeCalcToolStripMenuItem
                 End Function, Sub(f) Assert.Equal("25 €", f.ToolStripPrixTotal.Text))
    End Sub

    ' An unregistered copy imports no more than its limit of records.
    <Fact>
    Public Sub AnImportStopsAtTheEvaluationLimit()
        Preparer()
        ' One header and 70 rows, Timbre 1 to Timbre 70, go past the limit, so both the message
        ' and the table count must show exactly 61 kept.
        Ecrire({New Object() {"Désignation"}}.Concat(Enumerable.Range(1, 70).Select(Function(i) New Object() {"Timbre " & i})).ToArray())
        Dim messages = Importer(Function(f) f.ImporterDepuisUnFichierExcelToolStripMenuItem)
        Assert.Contains(messages, Function(m) m.Contains("Seules les 61 première(s) ligne(s)"))
        Assert.Equal(61L, CLng(Valeur("SELECT COUNT(*) FROM Monnaie")))
    End Sub

    ' True when the screen shows texte in the label, as the label draws it (but for the edges of
    ' its letters).
    Private Shared Function Affiche(label As Label, texte As String) As Boolean
        ' The real screen under the label is captured, and a fresh Label with the same text, size,
        ' font and colours is drawn into a second bitmap.
        Dim ecran As New Drawing.Bitmap(label.Width, label.Height)
        Drawing.Graphics.FromImage(ecran).CopyFromScreen(label.PointToScreen(Drawing.Point.Empty), Drawing.Point.Empty, label.Size)
        Dim attendu As New Drawing.Bitmap(label.Width, label.Height)
        Dim modele As New Label() With {.Text = texte, .Size = label.Size, .Font = label.Font, .BackColor = label.BackColor, .ForeColor = label.ForeColor}
        modele.DrawToBitmap(attendu, New Drawing.Rectangle(Drawing.Point.Empty, label.Size))
        ' Pixels that match at the same position are counted; for a 100×20 label, more than 1500
        ' of its 2000 pixels must match, which allows for the edges of the letters.
        Dim pareils As Integer = (From x In Enumerable.Range(0, label.Width) From y In Enumerable.Range(0, label.Height) Where ecran.GetPixel(x, y) = attendu.GetPixel(x, y)).Count()
        Return pareils > label.Width * label.Height * 0.75
    End Function

    ' While the rows are imported, the progress window shows how many and what share.
    <Fact>
    Public Sub TheProgressWindowShowsItsTextsDuringTheImport()
        Preparer()
        ' Twenty rows give enough progress steps for the test to require more than 10 checks.
        Ecrire({New Object() {"Désignation"}}.Concat(Enumerable.Range(1, 20).Select(Function(i) New Object() {"Timbre " & i})).ToArray())
        Dim precedent As String = ""
        Dim affiches As New List(Of Boolean)
        Importer(Function(f)
                     ' The handler is attached to the My.Forms default instance before the click,
                     ' so it only fires if the import shows that same instance.
                     Dim fenetre As Collec.ProgressionImport = Collec.My.MyProject.Forms.ProgressionImport
                     AddHandler fenetre.Lb.TextChanged,
                         Sub()
                             ' A new step begins: the last one's texts are on the screen.
                             If precedent.Contains("importées") Then affiches.Add(Affiche(fenetre.Lb, precedent) AndAlso Affiche(fenetre.LabelPourcent, fenetre.LabelPourcent.Text))
                             ' precedent keeps the text about to be replaced; texts without
                             ' importées are never checked.
                             precedent = fenetre.Lb.Text
                         End Sub
                     Return f.ImporterDepuisUnFichierExcelToolStripMenuItem
                 End Function)
        ' More than 10 checks prove the handler saw the steps, and no False proves that each
        ' checked text and its percentage were on the screen before being replaced.
        Assert.True(affiches.Count > 10)
        Assert.DoesNotContain(False, affiches)
    End Sub

    <Fact>
    Public Sub AFileThatIsNotAWorkbookOrAnEmptySheetImportsNothing()
        Preparer()
        ' A plain-text file under the .xlsx name must be refused by both menu items; then an empty
        ' workbook is refused for having no column, and Designations stays empty after all three
        ' imports.
        IO.File.WriteAllText(Fichier, "pas un classeur")
        Assert.Contains(Importer(Function(f) f.ImporterDepuisUnFichierExcelToolStripMenuItem), Function(m) m.Contains("format de fichier non valide"))
        Assert.Contains(Importer(Function(f) f.ImporterDepuisOpenOfficeCalcToolStripMenuItem), Function(m) m.Contains("format de fichier non valide"))
        Ecrire()
        Assert.Contains(Importer(Function(f) f.ImporterDepuisUnFichierExcelToolStripMenuItem), Function(m) m.Contains("aucune colonne"))
        Assert.Empty(Designations())
    End Sub
End Class
