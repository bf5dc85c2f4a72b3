Imports System.Drawing
Imports System.Windows.Forms
Imports ClosedXML.Excel

' The list exported through each menu item and read back; the HTML catalogue of the list.
<Collection("ui")>
Public Class ExportTests

    ''' <summary>
    ''' One shared path; Exporter deletes it first, so Lignes never reads a workbook left by an
    ''' earlier export.
    ''' </summary>
    Private Shared ReadOnly Fichier As String = IO.Path.Combine(IO.Path.GetTempPath(), "collec-export.xlsx")

    ' Runs action on the started program, answering the export's dialogs (unticking the boxes
    ' named in decocher); the messages it shows.
    Private Shared Function Exporter(action As Action(Of Collec.Accueil), ParamArray decocher() As String) As List(Of String)
        If IO.File.Exists(Fichier) Then IO.File.Delete(Fichier)
        Dim messages As New List(Of String)
        RunUi(Sub()
                  Dim f As Collec.Accueil = Start()
                  action(f)
                  f.Close()
              End Sub,
              Function(form)
                  ' In the column-choice dialog every box is ticked except those whose text is in
                  ' decocher.
                  If TypeOf form Is Collec.ColonnesExport Then
                      For Each c As CheckBox In All(form).OfType(Of CheckBox)()
                          c.Checked = Not decocher.Contains(c.Text)
                      Next
                      Return Click(form, "Ok")
                  End If
                  ' The save dialog, whose title starts with "Exporter vers", is answered with
                  ' Fichier.
                  If form.Text.StartsWith("Exporter vers") Then Return Choisir(form, Fichier)
                  ' Any other form is taken as a message: its text is kept, then it is closed with
                  ' OK.
                  messages.Add(Message(form))
                  Return Click(form, "OK")
              End Function)
        Return messages
    End Function

    ' The rows of the written workbook, as text.
    Private Shared Function Lignes() As List(Of String())
        Using classeur As New XLWorkbook(Fichier)
            Dim feuille = classeur.Worksheet(1)
            ' The width comes from the last used column of the first sheet, so every row has that
            ' length and empty cells read as empty strings.
            Dim colonnes As Integer = feuille.LastColumnUsed().ColumnNumber()
            Return feuille.RowsUsed().Select(Function(r) Enumerable.Range(1, colonnes).Select(Function(c) r.Cell(c).GetFormattedString()).ToArray()).ToList()
        End Using
    End Function

    <Fact>
    Public Sub ExcelExportWritesTheListInTheGridsOrder()
        Preparer(3)
        Dim messages = Exporter(Sub(f) f.ExporterVersexcelToolStripMenuItem1.PerformClick())
        Assert.Contains(messages, Function(m) m.Contains("3 fiche(s) exportée(s)"))
        Dim l = Lignes()
        ' Header plus three records: four rows.
        Assert.Equal(4, l.Count)
        ' The default export writes 33 columns.
        Assert.Equal(33, l(0).Length)
        Assert.Equal({"Num", "Possession", "Double", "Pays"}, l(0).Take(4))
        ' Record 1 comes first; possession and double are written as oui and non.
        Assert.Equal({"1", "oui", "non", "France"}, l(1).Take(4))
        ' Désignation is found through the header, not by a fixed position.
        Assert.Equal("Timbre 3", l(3)(Array.IndexOf(l(0), "Désignation")))
    End Sub

    ' A column moved in the grid moves in the file; an unticked box and a hidden column are left out.
    <Fact>
    Public Sub OfficeExportFollowsTheMovedColumnsAndTheChosenOnes()
        Preparer(2)
        Dim messages = Exporter(Sub(f)
                                    ' The Particularité column moves to display index 1, just
                                    ' after Num.
                                    f.Particularité.DisplayIndex = 1
                                    f.MonnaieDataGridView.Columns("Graveur").Visible = False
                                    ' Graveur is hidden in the grid and also marked as not to
                                    ' export.
                                    f.COLONNES_A_EXPORTER(f.Graveur.Index) = False
                                    f.ToolStripMenuItem15.PerformClick()
                                End Sub, "Pays", "Possession")
        Assert.Contains(messages, Function(m) m.Contains("2 fiche(s) exportée(s)"))
        Dim l = Lignes()
        ' Possession and Pays are unticked, so the moved column, headed Désignation, comes right
        ' after Num and is followed by Double.
        Assert.Equal({"Num", "Désignation", "Double"}, l(0).Take(3))
        Assert.Equal({"2", "Timbre 2", "non"}, l(2).Take(3))
        Assert.DoesNotContain("Pays", l(0))
        Assert.DoesNotContain(l(0), Function(h) h.StartsWith("Graveur"))
        ' 33 columns less Pays, Possession and Graveur: 30.
        Assert.Equal(30, l(0).Length)
    End Sub

    <Fact>
    Public Sub TheCatalogueHasAnEntryPerRecordWithItsImage()
        Preparer(2)
        Using flux As New IO.MemoryStream()
            Call New Bitmap(4, 4).Save(flux, Imaging.ImageFormat.Png)
            ' Only record 2 gets an image.
            Valeur("UPDATE Monnaie SET Avers = ? WHERE Seq = 2", flux.ToArray())
        End Using
        ' The recorded openings are cleared so that Ouvertures lists only this export's.
        EffacerOuvertures()
        Exporter(Sub(f) f.GénérerCatalogueEnLigneToolStripMenuItem.PerformClick())
        Dim fichier As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "Collection Timbres", "Report", "Catalogue.html")
        ' The catalogue is written under LocalApplicationData and opened exactly once.
        Assert.Equal({fichier}, Ouvertures())
        Dim page As String = IO.File.ReadAllText(fichier)
        ' The count of split parts minus one is the count of occurrences: two record blocks, and a
        ' single embedded PNG, from record 2.
        Assert.Equal(2, page.Split({"<div class=""fiche"">"}, StringSplitOptions.None).Length - 1)
        Assert.Equal(1, page.Split({"<img src=""data:image/png;base64,"}, StringSplitOptions.None).Length - 1)
        ' Line breaks are removed so that Timbre 2's entry matches even when written across lines.
        Assert.Contains("<dd>Timbre 2</dd><dt>", page.Replace(vbCrLf, "").Replace(vbLf, ""))
    End Sub

    <Fact>
    Public Sub AnEmptyListExportsTheHeaderAloneAndAnEmptyCatalogue()
        ' With no count, Preparer leaves the list empty.
        Preparer()
        Exporter(Sub(f) f.ExporterVersexcelToolStripMenuItem1.PerformClick())
        ' Only the header row is written.
        Assert.Single(Lignes())
        Exporter(Sub(f) f.GénérerCatalogueHtmlToolStripMenuItem.PerformClick())
        Dim page As String = IO.File.ReadAllText(IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "Collection Timbres", "Report", "Catalogue.html"))
        ' The catalogue holds no record block.
        Assert.DoesNotContain("fiche", page)
    End Sub
End Class
