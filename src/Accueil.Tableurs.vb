Imports System.Data.OleDb
Imports System.IO
Imports Microsoft.Office.Interop

' Exchanges with spreadsheets and the catalogue: the imports from Excel and OpenOffice Calc, the
' exports of the list to them, and the HTML catalogue of the list.
Partial Public Class Accueil
    Inherits System.Windows.Forms.Form

    Private Sub ImporterDepuisUnFichierExcelToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ImporterDepuisUnFichierExcelToolStripMenuItem.Click
        ImporterListeDepuisExcel()
    End Sub

    Private Sub ImporterDepuisOpenOfficeCalcToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ImporterDepuisOpenOfficeCalcToolStripMenuItem.Click
        ImporterListeDepuisOffice()
    End Sub

    ' A comment longer than a Text column (255) fails the insert: the column becomes a Memo, as
    ' the comment field allows 4000 characters.
    Sub PasserCommentaireEn4000()
        ' Any failure, in opening the base or in altering it, is dropped, so the caller goes on
        ' with the Notes column as it was.
        Try
            Using cnx As New OleDbConnection(CNXSTRING)
                cnx.Open()
                Dim cmd As New OleDbCommand("ALTER TABLE Monnaie ALTER COLUMN Notes MEMO", cnx)
                cmd.ExecuteNonQuery()
            End Using
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Three menu items, from different menus, lead to the same export.
    ''' </summary>
    Private Sub ExporterVersExcel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ExporterVersExcelToolStripMenuItem.Click, ExporterVersexcelToolStripMenuItem1.Click, ToolStripMenuItem14.Click
        ExporterListeVersExcel()
    End Sub

    Private Sub ExporterVersOpenOffice_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ExporterVersOpenOfficeToolStripMenuItem.Click, ToolStripMenuItem15.Click
        ExporterListeVersOffice()
    End Sub

    Private Sub GénérerCatalogue_Click(ByVal sender As Object, ByVal e As EventArgs) Handles GénérerCatalogueEnLigneToolStripMenuItem.Click, GénérerCatalogueHtmlToolStripMenuItem.Click
        GenererCatalogue()
    End Sub

    ' The boxes of ColonnesExport and the grid columns that they stand for.
    Private Function ColonnesDesCases() As Dictionary(Of CheckBox, DataGridViewColumn)
        Return New Dictionary(Of CheckBox, DataGridViewColumn) From {
            {ColonnesExport.CheckBox1, Num}, {ColonnesExport.CheckBox2, NamePays}, {ColonnesExport.CheckBox3, NameDevise},
            {ColonnesExport.CheckBox4, NameAnnee}, {ColonnesExport.CheckBox5, DataGridViewTextBoxColumn1},
            {ColonnesExport.CheckBox6, DataGridViewTextBoxColumn2}, {ColonnesExport.CheckBox7, NAmeMatiere},
            {ColonnesExport.CheckBox8, Epoque}, {ColonnesExport.CheckBox9, NameQuantite}, {ColonnesExport.CheckBox10, NamePossession}}
    End Function

    ' The list as it is shown: the header, then a line per record, with the columns marked for
    ' export (COLONNES_A_EXPORTER, the grid's visible ones) in the grid's order, less those that
    ' ColonnesExport leaves unticked. Column 0, the record's number, comes first.
    Function TableauExport(Optional ByVal choisir As Boolean = True) As List(Of Object())
        ' The list stays empty when choisir is False, so the catalogue gets every column marked
        ' for export.
        Dim exclues As New List(Of DataGridViewColumn)
        If choisir Then
            ' ShowDialog blocks until the box is closed, so the ticks are read as the user left
            ' them.
            ColonnesExport.ShowDialog()
            exclues = ColonnesDesCases().Where(Function(c) Not c.Key.Checked).Select(Function(c) c.Value).ToList()
        End If
        ' Column 0 goes in first whatever its mark; the loop's "> 0" keeps it from being added
        ' twice. Example: if OrdreChamp gives 0, 3, 1 and only column 3 is marked, colonnes is {0,
        ' 3}.
        Dim colonnes As New List(Of Integer) From {0}
        For k As Integer = 0 To MonnaieDataGridView.ColumnCount - 1
            ' ORDRE_EXCEL is refilled at each call from OrdreChamp, so it follows the grid's order
            ' at that moment.
            ORDRE_EXCEL(k) = OrdreChamp(k)
            If ORDRE_EXCEL(k) > 0 AndAlso COLONNES_A_EXPORTER(ORDRE_EXCEL(k)) Then colonnes.Add(ORDRE_EXCEL(k))
        Next
        ' Removal compares column objects, so any listed column whose box is unticked goes,
        ' wherever it stands in the list.
        colonnes.RemoveAll(Function(i) exclues.Contains(MonnaieDataGridView.Columns(i)))
        ' The first row holds the headers, so tableau.Count - 1 is the number of records, as the
        ' messages show.
        Dim tableau As New List(Of Object()) From {colonnes.Select(Function(i) CObj(MonnaieDataGridView.Columns(i).HeaderText)).ToArray()}
        For Each ligne As DataGridViewRow In MonnaieDataGridView.Rows
            ' The grid's empty row for adding a record is not exported.
            If ligne.IsNewRow Then Continue For
            tableau.Add(colonnes.Select(Function(i) ValeurExport(ligne.Cells(i))).ToArray())
        Next
        Return tableau
    End Function

    ' A ticked box is written "oui", as the import reads it; an empty field is Nothing.
    Private Function ValeurExport(ByVal cellule As DataGridViewCell) As Object
        ' DBNull and Nothing both give Nothing, which the catalogue uses to leave a field out.
        If IsDBNull(cellule.Value) OrElse cellule.Value Is Nothing Then Return Nothing
        ' CBool accepts a Boolean or a number such as 1 or 0: 1 gives "oui", 0 gives "non".
        If TypeOf cellule.OwningColumn Is DataGridViewCheckBoxColumn Then Return If(CBool(cellule.Value), "oui", "non")
        Return cellule.Value
    End Function

    ' The file to write, as the user names it; "" when he cancels.
    Private Function FichierExport(ByVal titre As String, ByVal filtre As String) As String
        Using dialogue As New SaveFileDialog()
            dialogue.Title = titre
            dialogue.Filter = filtre
            dialogue.FileName = NOM_COLLEC_COURANTE
            dialogue.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
            ' Cancelling gives "", which each export checks before it starts the spreadsheet
            ' application.
            If dialogue.ShowDialog() <> DialogResult.OK Then Return ""
            Return dialogue.FileName
        End Using
    End Function

    Sub ExporterListeVersExcel()
        SaveEnregistrement()
        Dim tableau As List(Of Object()) = TableauExport()
        ' The columns are chosen before the file is named, so cancelling here drops that choice.
        Dim fichier As String = FichierExport("Exporter vers Excel", "Fichier Excel (*.xlsx)|*.xlsx")
        If fichier = "" Then Exit Sub
        Dim XlApp As Excel.Application
        Try
            ' Creating the application fails when Excel is not installed; the export ends with a
            ' message, and nothing is written.
            XlApp = New Excel.Application()
        Catch ex As Exception
            MsgBox("Vérifiez si Excel est installé sur votre PC.", MsgBoxStyle.Information, "Excel ne répond pas")
            Exit Sub
        End Try
        Dim XlClasseur As Excel.Workbook = XlApp.Workbooks.Add()
        Dim XlFeuille As Excel.Worksheet = XlClasseur.Worksheets(1)
        For r As Integer = 0 To tableau.Count - 1
            For c As Integer = 0 To tableau(r).Length - 1
                ' Excel's cells count from 1, hence r + 1 and c + 1; the header row lands on sheet
                ' row 1.
                XlFeuille.Cells(r + 1, c + 1).Value = tableau(r)(c)
            Next
        Next
        XlClasseur.SaveAs(fichier)
        XlClasseur.Close()
        ' Str gives a positive number a leading space: with 12 rows in tableau the message starts
        ' " 11".
        MsgBox(Str(tableau.Count - 1) + " fiche(s) exportée(s) dans " + fichier)
    End Sub

    Sub ExporterListeVersOffice()
        SaveEnregistrement()
        Dim tableau As List(Of Object()) = TableauExport()
        Dim fichier As String = FichierExport("Exporter vers Open Office calc", "Classeur (*.xlsx)|*.xlsx")
        If fichier = "" Then Exit Sub
        Dim objServiceManager, objDesktop, document, feuille As Object
        ' An array with bounds 0 to -1 is empty: the document is loaded with no properties.
        Dim objArg(-1) As Object
        Try
            objServiceManager = CreateObject("com.sun.star.ServiceManager")
            objDesktop = objServiceManager.createInstance("com.sun.star.frame.Desktop")
        Catch ex As Exception
            MsgBox("Cette fonction nécessite OpenOffice Calc sur votre PC." & vbCrLf & "Vérifiez que l'application est correctement installée.")
            Exit Sub
        End Try
        ' The "private:factory/scalc" URL opens a new blank Calc document, in a new frame as
        ' "_blank" asks.
        document = objDesktop.loadComponentFromURL("private:factory/scalc", "_blank", 0, objArg)
        feuille = document.Sheets.getByIndex(0)
        For r As Integer = 0 To tableau.Count - 1
            For c As Integer = 0 To tableau(r).Length - 1
                ' Calc's getCellByPosition takes the column first, then the row, both from 0; each
                ' value, numbers included, is written as text through CStr.
                feuille.getCellByPosition(c, r).String = CStr(tableau(r)(c))
            Next
        Next
        Dim format(0) As Object
        ' The PropertyValue struct is built through the COM bridge; its FilterName makes
        ' storeToURL write the Excel 2007 XML format that the .xlsx name asks for.
        format(0) = objServiceManager.Bridge_GetStruct("com.sun.star.beans.PropertyValue")
        format(0).Name = "FilterName"
        format(0).Value = "Calc MS Excel 2007 XML"
        document.storeToURL("file:///" & fichier, format)
        document.close(True)
        MsgBox(Str(tableau.Count - 1) + " fiche(s) exportée(s) dans " + fichier)
    End Sub

    ' The catalogue of the list: a page with a block per record, its image and its fields, in the
    ' Report folder, opened in the browser.
    Sub GenererCatalogue()
        SaveEnregistrement()
        ' No dialog here: the catalogue takes every column marked for export.
        Dim tableau As List(Of Object()) = TableauExport(False)
        Dim titre As String = Net.WebUtility.HtmlEncode(NOM_COLLEC_COURANTE)
        Dim page As New Text.StringBuilder()
        page.AppendLine("<!DOCTYPE html><html><head><meta charset=""utf-8""><title>" & titre & "</title></head><body><h1>" & titre & "</h1>")
        ' r starts at 1 to pass the header row; tableau row r is grid row r - 1, as TableauExport
        ' adds the grid's rows in order and leaves out only the empty row. Example: tableau row 3
        ' is grid row 2.
        For r As Integer = 1 To tableau.Count - 1
            page.AppendLine("<div class=""fiche"">")
            Dim ligne As DataRowView = CType(MonnaieDataGridView.Rows(r - 1).DataBoundItem, DataRowView)
            ' The image is read from the bound record, not from tableau, so it appears whatever
            ' columns are exported; it is turned into PNG and put in the page as base64, so the
            ' page needs no other file.
            If Not IsDBNull(ligne("Avers")) Then
                Using flux As New MemoryStream(CType(ligne("Avers"), Byte())), image As Image = Image.FromStream(flux), png As New MemoryStream()
                    image.Save(png, Imaging.ImageFormat.Png)
                    page.AppendLine("<img src=""data:image/png;base64," & Convert.ToBase64String(png.ToArray()) & """>")
                End Using
            End If
            page.AppendLine("<dl>")
            For c As Integer = 0 To tableau(0).Length - 1
                ' Empty fields are left out of the block; header and value are HTML-encoded, so a
                ' "<" in a designation shows as text.
                If tableau(r)(c) IsNot Nothing Then page.AppendLine("<dt>" & Net.WebUtility.HtmlEncode(CStr(tableau(0)(c))) & "</dt><dd>" & Net.WebUtility.HtmlEncode(CStr(tableau(r)(c))) & "</dd>")
            Next
            page.AppendLine("</dl></div>")
        Next
        page.AppendLine("</body></html>")
        ' The page always goes to the same path and replaces the previous catalogue;
        ' File.WriteAllText writes UTF-8, as the meta tag declares.
        Dim fichier As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "Collection Timbres", "Report", "Catalogue.html")
        File.WriteAllText(fichier, page.ToString())
        LancerPageWeb(fichier)
    End Sub
End Class
