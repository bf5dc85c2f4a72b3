Imports System.Drawing.Printing

' Prints a grid as a table: its visible columns in the order shown, the header repeated on each
' page, the rows over as many pages as they need, and the columns that do not fit the page width
' on the pages that follow. The title heads each page; the pages are numbered when asked.
Public Class DataGridViewPrinter
    Private ReadOnly grille As DataGridView
    Private ReadOnly centrer As Boolean
    Private ReadOnly avecTitre As Boolean
    Private ReadOnly titre As String
    Private ReadOnly policeTitre As Font
    Private ReadOnly couleurTitre As Color
    Private ReadOnly numeroter As Boolean
    Private ReadOnly document As PrintDocument

    ''' <summary>
    ''' Holds the column groups, one group per horizontal strip of pages. Nothing means the next
    ''' DrawDataGridView call starts a new job: it rebuilds the groups and rows and rewinds the
    ''' counters.
    ''' </summary>
    Private groupes As List(Of List(Of DataGridViewColumn))
    Private lignes As List(Of DataGridViewRow)
    ''' <summary>
    ''' These three fields are the cursor kept between calls: the group being printed, the index in
    ''' lignes of the next row to draw, and the page count used for numbering.
    ''' </summary>
    Private groupe As Integer
    Private ligne As Integer
    Private page As Integer

    Public Sub New(grid As DataGridView, document As PrintDocument, centerOnPage As Boolean, withTitle As Boolean, titleText As String, titleFont As Font, titleColor As Color, withPaging As Boolean)
        grille = grid
        Me.document = document
        centrer = centerOnPage
        avecTitre = withTitle
        titre = titleText
        policeTitre = titleFont
        couleurTitre = titleColor
        numeroter = withPaging
        ' Clearing the groups at BeginPrint makes every print or preview start on the first page,
        ' even when an earlier job stopped before DrawDataGridView returned False.
        AddHandler document.BeginPrint, Sub() groupes = Nothing
    End Sub

    ' Draws the next page; True while pages remain. fontSize 0 keeps the grid's font.
    Public Function DrawDataGridView(g As Graphics, fontSize As Integer) As Boolean
        ' The Font constructor takes the size in points. For example, fontSize 8 with a grid font
        ' of 10 points prints in 8-point type.
        Dim police As Font = If(fontSize > 0, New Font(grille.Font.FontFamily, fontSize), grille.Font)
        Dim policeEntete As New Font(police, FontStyle.Bold)
        Dim reglages As PageSettings = document.DefaultPageSettings
        Dim m As Margins = reglages.Margins
        ' In landscape the paper's height is the page's width. The margins are used as they stand
        ' in both orientations.
        Dim largeurPage As Integer = If(reglages.Landscape, reglages.PaperSize.Height, reglages.PaperSize.Width)
        Dim hauteurPage As Integer = If(reglages.Landscape, reglages.PaperSize.Width, reglages.PaperSize.Height)
        Dim marges As New Rectangle(m.Left, m.Top, largeurPage - m.Left - m.Right, hauteurPage - m.Top - m.Bottom)
        ' Turns grid widths in screen pixels at 96 per inch into hundredths of an inch, scaled by
        ' the font ratio. For example, a 150-pixel column with an 8-point print font and a
        ' 10-point grid font gives 150 × 0.8 × 100 / 96 = 125.
        Dim echelle As Single = police.Size / grille.Font.Size * 100 / 96
        If groupes Is Nothing Then
            groupes = GroupesDeColonnes(marges.Width, echelle)
            ' The grid's blank new row and hidden rows are left out. The list is taken once per
            ' job, so every page reads the same rows.
            lignes = grille.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow AndAlso r.Visible).ToList()
            groupe = 0
            ligne = 0
            page = 0
        End If
        ' The count goes up before drawing, so the first page is numbered "Page 1".
        page = page + 1
        Dim y As Single = marges.Top
        If avecTitre Then
            g.DrawString(titre, policeTitre, New SolidBrush(couleurTitre), marges.Left, y)
            y = y + g.MeasureString(titre, policeTitre).Height + 10
        End If
        ' GroupesDeColonnes always returns at least one list, so index 0 exists even when no
        ' column is visible.
        Dim colonnes As List(Of DataGridViewColumn) = groupes(groupe)
        Dim largeurs As List(Of Single) = colonnes.Select(Function(c) c.Width * echelle).ToList()
        ' For example, a printable width of 650 and columns totalling 450 shift the table 100 to
        ' the right of the left margin.
        Dim x0 As Single = marges.Left + If(centrer, (marges.Width - largeurs.Sum()) / 2, 0)
        Dim hauteur As Single = police.GetHeight(g) + 6
        ' When pages are numbered, one row height is kept free above the bottom margin for the
        ' page number.
        Dim bas As Single = marges.Bottom - If(numeroter, hauteur, 0)
        DessinerLigne(g, colonnes.Select(Function(c) c.HeaderText).ToList(), largeurs, x0, y, hauteur, policeEntete, Brushes.LightGray)
        y = y + hauteur
        ' A row is drawn only if all of it fits above bas, so ligne stops on the first row not yet
        ' printed.
        While ligne < lignes.Count AndAlso y + hauteur <= bas
            DessinerLigne(g, colonnes.Select(Function(c) Texte(lignes(ligne).Cells(c.Index))).ToList(), largeurs, x0, y, hauteur, police, Nothing)
            y = y + hauteur
            ligne = ligne + 1
        End While
        If numeroter Then g.DrawString("Page " & page, police, Brushes.Black, marges.Left, bas + 2)
        ' If rows remain, the same columns continue on the next page. Otherwise the next group
        ' starts again from row 0. For example, 3 groups and 50 rows at 20 rows per page give 9
        ' pages.
        If ligne < lignes.Count Then Return True
        ligne = 0
        groupe = groupe + 1
        If groupe < groupes.Count Then Return True
        ' Reset so that a later call starts a fresh layout.
        groupes = Nothing
        Return False
    End Function

    ' The visible columns in the order shown, cut into groups that fit the page's width.
    Private Function GroupesDeColonnes(largeurPage As Single, echelle As Single) As List(Of List(Of DataGridViewColumn))
        ' Starts with one empty group, so the result is never empty.
        Dim resultat As New List(Of List(Of DataGridViewColumn)) From {New List(Of DataGridViewColumn)}
        Dim largeur As Single = 0
        For Each c As DataGridViewColumn In grille.Columns.Cast(Of DataGridViewColumn).Where(Function(col) col.Visible).OrderBy(Function(col) col.DisplayIndex)
            ' A break happens only once the current group holds a column, so a column wider than
            ' the page still gets a group of its own. For example, a width of 600 with columns of
            ' 250, 250 and 200 gives {250, 250} and {200}.
            If largeur + c.Width * echelle > largeurPage AndAlso resultat.Last().Count > 0 Then
                resultat.Add(New List(Of DataGridViewColumn))
                largeur = 0
            End If
            resultat.Last().Add(c)
            largeur = largeur + c.Width * echelle
        Next
        Return resultat
    End Function

    Private Shared Function Texte(cellule As DataGridViewCell) As String
        ' A check box cell prints "X" when its value converts to "1" or "True", and blank
        ' otherwise.
        If TypeOf cellule.OwningColumn Is DataGridViewCheckBoxColumn Then Return If(Convert.ToString(cellule.Value) = "1" OrElse Convert.ToString(cellule.Value) = "True", "X", "")
        Return Convert.ToString(cellule.FormattedValue)
    End Function

    Private Shared Sub DessinerLigne(g As Graphics, textes As List(Of String), largeurs As List(Of Single), x As Single, y As Single, hauteur As Single, police As Font, fond As Brush)
        ' The text stays on one line, is cut with an ellipsis at the cell's width, and is centred
        ' vertically.
        Dim format As New StringFormat() With {.Trimming = StringTrimming.EllipsisCharacter, .FormatFlags = StringFormatFlags.NoWrap Or StringFormatFlags.NoClip, .LineAlignment = StringAlignment.Center}
        For i As Integer = 0 To textes.Count - 1
            Dim cadre As New RectangleF(x, y, largeurs(i), hauteur)
            If fond IsNot Nothing Then g.FillRectangle(fond, cadre)
            g.DrawRectangle(Pens.Black, cadre.X, cadre.Y, cadre.Width, cadre.Height)
            ' The text is inset by 2 units on each side, so it never touches the cell border.
            g.DrawString(textes(i), police, Brushes.Black, New RectangleF(cadre.X + 2, cadre.Y, cadre.Width - 4, cadre.Height), format)
            x = x + largeurs(i)
        Next
    End Sub
End Class
