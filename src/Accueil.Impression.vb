' Handles the record-entry form's input rules, its printing and its link display. The quantity
' fields accept digits only, and together they drive the possession checkbox. The Cote and Prix
' fields get their decimal comma turned into a period after validation. Printing applies a shared
' A4 setup to pDoc and psd, then calls ControleurImpression.Preparer, then either prints or
' previews. pDoc_PrintPage draws the current record from the form's controls, so the
' multiple-record routines step MonnaieBindingSource between pages, and grid column order and
' printed-line choices are kept in settings under "DataWh"/"ListItem". The link label and its edit
' box swap visibility under LIEN_VISIBLE, and a click hands web addresses to LancerPageWeb3 and
' other texts to Process.Start.
Imports ws = Microsoft.Office.Interop.Excel.Worksheet
Imports r = Microsoft.Office.Interop.Excel.Range
Imports wb = Microsoft.Office.Interop.Excel.Workbook
Imports xl = Microsoft.Office.Interop.Excel
Imports System.Data.OleDb
Imports x = Microsoft.Office.Interop.Excel
Imports VB = Microsoft.VisualBasic
Imports System.Net.Mail
Imports System.Drawing.Printing
Imports System.ComponentModel
Imports Microsoft.VisualBasic.Logging
Imports System.Net.Http

Partial Public Class Accueil
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Filters typed characters down to digits. Key codes below 32 (control keys such as Backspace,
    ''' Tab and Enter) and codes 48 to 57 ('0' to '9') pass. Everything else, including comma,
    ''' period and minus, is swallowed by setting Handled.
    ''' </summary>
    Private Sub QuantitéNCTextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles QuantitéNCTextBox.KeyPress
        If Asc(e.KeyChar) < 32 Then 'Autoriser Tabulation et les autres touches spéciales 
            e.Handled = False
        ElseIf Asc(e.KeyChar) > 47 And Asc(e.KeyChar) < 58 Then 'La saisie de chiffres est autorisée 
            e.Handled = False
        Else
            e.Handled = True    'On empêche la saisie 
        End If
    End Sub

    ''' <summary>
    ''' A lone "0" is cleared, which raises TextChanged again with an empty text; that second pass
    ''' leaves the text alone and recomputes the box. Val reads an empty or non-numeric text as 0,
    ''' so quantities "", "2", "" give a sum of 2 and check the box, while three empty fields give 0
    ''' and uncheck it.
    ''' </summary>
    Private Sub QuantitéNCTextBox_TextChanged_1(sender As Object, e As EventArgs) Handles QuantitéNCTextBox.TextChanged
        If Trim(QuantitéNCTextBox.Text) = "0" Then
            QuantitéNCTextBox.Text = ""
        End If
        Try
            If Val(QuantitéTextBox.Text) + Val(QuantitéNCTextBox.Text) + Val(QuantitéOTextBox.Text) > 0.0 Then
                CheckBoxPossession.Checked = True
            Else
                CheckBoxPossession.Checked = False
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Same digit-only filter as QuantitéNCTextBox_KeyPress, applied to QuantitéOTextBox.
    ''' </summary>
    Private Sub QuantitéOTextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles QuantitéOTextBox.KeyPress
        If Asc(e.KeyChar) < 32 Then 'Autoriser Tabulation et les autres touches spéciales 
            e.Handled = False
        ElseIf Asc(e.KeyChar) > 47 And Asc(e.KeyChar) < 58 Then 'La saisie de chiffres est autorisée 
            e.Handled = False
        Else
            e.Handled = True    'On empêche la saisie 
        End If
    End Sub

    ''' <summary>
    ''' Mirror of QuantitéNCTextBox_TextChanged_1 for QuantitéOTextBox: it clears a lone "0" and
    ''' sets CheckBoxPossession from the same three-field sum, so whichever quantity changes last
    ''' decides the box.
    ''' </summary>
    Private Sub QuantitéOTextBox_TextChanged(sender As Object, e As EventArgs) Handles QuantitéOTextBox.TextChanged
        If Trim(QuantitéOTextBox.Text) = "0" Then
            QuantitéOTextBox.Text = ""
        End If
        Try
            If Val(QuantitéTextBox.Text) + Val(QuantitéNCTextBox.Text) + Val(QuantitéOTextBox.Text) > 0.0 Then
                CheckBoxPossession.Checked = True
            Else
                CheckBoxPossession.Checked = False
            End If
        Catch ex As Exception
        End Try
    End Sub
#Region "Gestion de la saisie de la cote"
    ''' <summary>
    ''' Each of these four Validated handlers runs once the field has lost focus and passed
    ''' validation. It turns an entry such as "12,5" into "12.5", so the stored text uses the
    ''' period, the decimal separator that Val reads whatever the culture.
    ''' </summary>
    Private Sub CoteNCTextBox_Validated(sender As Object, e As EventArgs) Handles CoteNCTextBox.Validated
        'on remplace les virgules par des points
        CoteNCTextBox.Text = CoteNCTextBox.Text.Replace(",", ".")
    End Sub

    Private Sub CoteOtextBox_Validated(sender As Object, e As EventArgs) Handles CoteOtextBox.Validated
        'on remplace les virgules par des points
        CoteOtextBox.Text = CoteOtextBox.Text.Replace(",", ".")
    End Sub

    Private Sub PrixNCTextBox_Validated(sender As Object, e As EventArgs) Handles PrixNCTextBox.Validated
        'on remplace les virgules par des points
        PrixNCTextBox.Text = PrixNCTextBox.Text.Replace(",", ".")
    End Sub

    Private Sub PrixOTextBox_Validated(sender As Object, e As EventArgs) Handles PrixOTextBox.Validated
        'on remplace les virgules par des points
        PrixOTextBox.Text = PrixOTextBox.Text.Replace(",", ".")
    End Sub
#End Region
#Region "Gestion du tableau"
    ''' <summary>
    ''' Warns on any key typed in the grid except Enter (character code 13, compared against
    ''' Keys.Return). The handler does not set e.Handled, so it does not block the grid's own
    ''' handling of the key.
    ''' </summary>
    Private Sub MonnaieDataGridView_KeyPress(sender As Object, e As KeyPressEventArgs) Handles MonnaieDataGridView.KeyPress
        If Asc(e.KeyChar) <> Keys.Return Then
            MsgBox("Le tableau est en lecture seule." + vbNewLine + "La saisie doit être effectuée dans la partie haute de l'écran", MsgBoxStyle.Information, "Tableau en lecture seule")
        End If
    End Sub
    ''' <summary>
    ''' Maps a display position back to a column index by scanning columns from index 1 and
    ''' returning the first whose DisplayIndex equals numColonne. Column 0 is never examined, and 0
    ''' is returned when nothing matches. For example, if column 4 was dragged to display position
    ''' 2, OrdreChamp(2) returns 4.
    ''' </summary>
    Function OrdreChamp(ByVal numColonne As Integer) As Integer
        Dim a As Integer = 0
        Dim i As Integer
        For i = 1 To MonnaieDataGridView.ColumnCount - 1
            If MonnaieDataGridView.Columns(i).DisplayIndex = numColonne Then
                a = i
                Exit For
            End If
        Next
        Return a
    End Function
    Private Sub QuantitéTextBox_Validated(sender As Object, e As EventArgs) Handles QuantitéTextBox.Validated
    End Sub
    ''' <summary>
    ''' Calls AfficherTout(True) and then hides the label itself, so the label is offered again only
    ''' when other code makes it visible.
    ''' </summary>
    Private Sub LabelAfficherTout_Click(sender As Object, e As EventArgs) Handles LabelAfficherTout.Click
        AfficherTout(True)
        LabelAfficherTout.Visible = False
    End Sub
    Private Sub MonnaieDataGridView_ColumnDisplayIndexChanged(sender As Object, e As DataGridViewColumnEventArgs) Handles MonnaieDataGridView.ColumnDisplayIndexChanged
        '*******************************************************************************************************
        '* les instruuctions <<If>> supprime ce code lorsqu'un appel programme le redimendionnement...         *
        '*******************************************************************************************************
        Dim i As Integer
        Dim j As Integer
        Dim nbCol As Integer
        ' Positions are written only while DRAG_COLONNE is set, one key per column from index 1,
        ' so column 0's position is not stored. Str adds a leading space to positive numbers, so
        ' display index 5 of column 3 is saved as " 5" under the key "POS 3".
        If DRAG_COLONNE Then
            nbCol = MonnaieDataGridView.ColumnCount - 1
            For i = 1 To nbCol
                j = MonnaieDataGridView.Columns(i).DisplayIndex
                SaveSetting("DataWh", "ListItem", "POS" & Str(i), Str(j))
            Next
        End If
    End Sub
#End Region
#Region "Gestion des impressions"
    ''' <summary>
    ''' Shows a print preview of the current record on A4 paper. PaperSize units are hundredths of
    ''' an inch, so 827 x 1170 is about 8.27 x 11.7 inches, and pDoc_PrintPage reads these same
    ''' values back as the page width and height. ControleurImpression.Preparer receives the
    ''' document just before the preview opens, the same order used by every print and preview
    ''' routine in this region.
    ''' </summary>
    Sub AperçuUnitaire()
        Dim popUp As PrintDialog
        'paramétrage pour impression en A4
        pDoc.DefaultPageSettings.PaperSize = New PaperSize()
        pDoc.DefaultPageSettings.PaperSize.Height = 1170
        pDoc.DefaultPageSettings.PaperSize.Width = 827    'Pour l'instant on laisse les réglages par défaut 1 page
        ' psd is pointed at pDoc, and its PageSettings are set to pDoc.DefaultPageSettings, the
        ' settings pDoc prints with.
        With psd
            .Document = pDoc
            .PageSettings.Landscape = False
            .PageSettings = pDoc.DefaultPageSettings
        End With
        popUp = New PrintDialog
        popUp.Document = pDoc
        pPreview.Height = 700
        pPreview.Width = 600
        ControleurImpression.Preparer(pDoc)
        pPreview.ShowDialog()
    End Sub
    ''' <summary>
    ''' Prints the current record once the user confirms a printer in PrintDialog; cancelling the
    ''' dialog prints nothing. The dialog works on pDoc through its Document property before Print
    ''' raises pDoc_PrintPage.
    ''' </summary>
    Sub ImpressionUnitaire()
        Dim popUp As PrintDialog
        'paramétrage pour impression en A4
        pDoc.DefaultPageSettings.PaperSize = New PaperSize()
        pDoc.DefaultPageSettings.PaperSize.Height = 1170
        pDoc.DefaultPageSettings.PaperSize.Width = 827    'Pour l'instant on laisse les réglages par défaut 1 page
        With psd
            .Document = pDoc
            .PageSettings.Landscape = False
            .PageSettings = pDoc.DefaultPageSettings
        End With
        popUp = New PrintDialog
        popUp.Document = pDoc
        If popUp.ShowDialog() = DialogResult.OK Then
            ControleurImpression.Preparer(pDoc)
            pDoc.Print()
        Else
            'Print canceled...
        End If
    End Sub
    ''' <summary>
    ''' Prints one page per grid row after a Yes/No confirmation that states the count. RowCount is
    ''' read once up front, so the loop runs exactly n times.
    ''' </summary>
    Sub ImpressionMultiple()
        Dim i As Integer
        Dim popUp As PrintDialog
        Dim n As Integer
        Dim reponse As String
        n = MonnaieDataGridView.RowCount
        If n <= 0 Then
            MsgBox("Aucune fiche à imprimer")
            Exit Sub
        End If
        ' Answering No returns before any page setup or dialog, which leaves the user free to
        ' narrow the list with a search and start again.
        reponse = MsgBox("Confimez vous l'impression de " & Str(n) & " fiches ?" & vbNewLine & vbNewLine & "Remarque :" & vbNewLine & "vous avez la possibilité de restreindre le nombre de fiches à imprimer à une sélection. " & vbNewLine & "Pour cela cliquez sur 'NON', et appliquez une recherche (menu Rechercher) avant de lancer cette impression", MsgBoxStyle.YesNo, "Confirmation d'impression")
        If reponse = vbNo Then
            Exit Sub
        End If
        'paramétrage pour impression en A4
        pDoc.DefaultPageSettings.PaperSize = New PaperSize()
        pDoc.DefaultPageSettings.PaperSize.Height = 1170
        pDoc.DefaultPageSettings.PaperSize.Width = 827    'Pour l'instant on laisse les réglages par défaut 1 page
        With psd
            .Document = pDoc
            .PageSettings.Landscape = False
            .PageSettings = pDoc.DefaultPageSettings
        End With
        popUp = New PrintDialog
        popUp.Document = pDoc
        If popUp.ShowDialog() = DialogResult.OK Then
            ' pDoc_PrintPage draws from the form's controls, so this loop relies on the binding
            ' source's position changing what those controls show. It starts at the first record
            ' and advances after each print, so with 3 rows it prints records 1, 2 and 3 in that
            ' order.
            MonnaieBindingSource.MoveFirst()    'on revientr au premier enregistrement
            For i = 1 To n
                ControleurImpression.Preparer(pDoc)
                pDoc.Print()
                MonnaieBindingSource.MoveNext()
            Next
        Else
            'Print canceled...
        End If
    End Sub
    'tentative d'impression de la table
    Sub ImpressionTableau(OrientationPaysage As Boolean)
        ' Prints the grid as a table only when SetupThePrinting returns True; otherwise nothing is
        ' prepared or printed.
        If SetupThePrinting(OrientationPaysage) Then
            ControleurImpression.Preparer(MyPrintDocument)
            MyPrintDocument.Print()
        End If
    End Sub
    ''' <summary>
    ''' Opens one modal preview per grid row, stepping the binding source the same way as
    ''' ImpressionMultiple but without a printer dialog.
    ''' </summary>
    Sub AperçuMultiple()
        Dim i As Integer
        Dim n As Integer
        Dim rep As String
        n = MonnaieDataGridView.RowCount
        If n <= 0 Then
            MsgBox("Aucune fiche à imprimer")
            Exit Sub
        End If
        'paramétrage pour impression en A4
        pDoc.DefaultPageSettings.PaperSize = New PaperSize()
        pDoc.DefaultPageSettings.PaperSize.Height = 1170
        pDoc.DefaultPageSettings.PaperSize.Width = 827    'Pour l'instant on laisse les réglages par défaut 1 page
        With psd
            .Document = pDoc
            .PageSettings.Landscape = False
            .PageSettings = pDoc.DefaultPageSettings
        End With
        Dim popUp As PrintDialog
        popUp = New PrintDialog
        popUp.Document = pDoc
        MonnaieBindingSource.MoveFirst()    'on revientr au premier enregistrement
        For i = 1 To n
            pPreview.Height = 700
            pPreview.Width = 600
            ControleurImpression.Preparer(pDoc)
            pPreview.ShowDialog()
            MonnaieBindingSource.MoveNext()
            ' After the third preview, lists longer than 7 rows ask whether to go on. With 10
            ' rows, three previews are shown; then No stops there and Yes shows the remaining 7.
            ' With 7 rows or fewer, all previews are shown without asking.
            If i = 3 AndAlso n > 7 Then
                rep = MsgBox("Souhaitez-vous continuer et visualiser tous les aperçus ? ", vbYesNo, "Aperçus")
                If rep = vbNo Then
                    Exit Sub
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Builds a landscape preview of the whole grid. The title comes from the "TIT" setting,
    ''' falling back to NOM_COLLEC_COURANTE, and serves both as the document name and as the header
    ''' text passed to DataGridViewPrinter. Margins of 40 are hundredths of an inch, about 0.4 inch
    ''' on each side.
    ''' </summary>
    Sub AperçuTableau()
        Dim document As String
        document = GetSetting("DataWh", "ListItem", "TIT", NOM_COLLEC_COURANTE)
        MyPrintDocument.DocumentName = document
        MyPrintDocument.DefaultPageSettings.Margins = New Printing.Margins(40, 40, 40, 40)
        MyPrintDocument.DefaultPageSettings.Landscape = True
        If Type.GetType("Mono.Runtime") IsNot Nothing Then
            ' Mono's preview draws a portrait page whatever Landscape says: the page is given as a
            ' landscape paper.
            Dim papier As PaperSize = MyPrintDocument.DefaultPageSettings.PaperSize
            MyPrintDocument.DefaultPageSettings.Landscape = False
            ' For an A4 paper of 827 x 1169, the new PaperSize is 1169 wide by 827 high; the
            ' larger side goes to the width whatever the original orientation.
            MyPrintDocument.DefaultPageSettings.PaperSize = New PaperSize(papier.PaperName, Math.Max(papier.Width, papier.Height), Math.Min(papier.Width, papier.Height))
        End If
        ' A new DataGridViewPrinter is created on each call, built on MonnaieDataGridView and
        ' MyPrintDocument after the page settings above are in place.
        MyDataGridViewPrinter = New DataGridViewPrinter(MonnaieDataGridView, MyPrintDocument, True, True, document, New Font("Tahoma", 18, FontStyle.Bold, GraphicsUnit.Point), Color.Black, True)
        Dim popUp As PrintPreviewDialog
        popUp = New PrintPreviewDialog()
        popUp.Height = 780
        popUp.Width = 1000
        popUp.Document = MyPrintDocument
        ' The dialog is sized 1000 x 780 at 80 % zoom, and because it is created afresh on each
        ' call it is disposed once closed.
        popUp.PrintPreviewControl.Zoom = 0.8
        popUp.ShowIcon = False
        ControleurImpression.Preparer(MyPrintDocument)
        popUp.ShowDialog()
        popUp.Dispose()
    End Sub
#Region "-----Gestion de la mise en page·----"

    ''' <summary>
    ''' Returns the larger of two Singles, or a when they are equal; it keeps a minimum gap in the
    ''' printed title.
    ''' </summary>
    Private Function max(ByVal a As Single, ByVal b As Single) As Single
        If b > a Then
            Return b
        Else
            Return a
        End If
    End Function
    ''' <summary>
    ''' Draws one record page for pDoc: the image at the top, a framed title, label/value pairs
    ''' whose visibility comes from the HFR settings, and finally the notes. Any exception is
    ''' reported in a message box naming this handler instead of escaping the print job.
    ''' </summary>
    Private Sub pDoc_PrintPage(sender As Object, e As PrintPageEventArgs) Handles pDoc.PrintPage
        Try
            Dim i As Integer

            Dim Police As System.Drawing.Font = New System.Drawing.Font("Arial", 12, FontStyle.Bold)
            Dim Police2 As System.Drawing.Font = New System.Drawing.Font("Arial", 12, FontStyle.Regular)
            Dim posDepart As Integer
            Dim nligne As Integer = 0
            ' Initialiser un tableau de longueur 31
            Dim afficherLigne(30) As Boolean
            ' Récupérer les valeurs depuis les paramètres
            For i = 1 To 30
                ' Each flag is read from a key "HFR n" (Str puts a space before the number) and
                ' defaults to True, so a line prints unless its setting has been stored as false.
                ' The indices read below are 3, 4, 6, 8 to 15 and 21 to 30.
                afficherLigne(i) = CBool(GetSetting("DataWh", "ListItem", "HFR" & Str(i), True))
            Next
            ' Page size comes from the paper set by the calling routine, 827 x 1170 after the A4
            ' setup, not from the printer's printable area.
            Dim wPage As Integer = pDoc.DefaultPageSettings.PaperSize.Width
            Dim hPage As Integer = pDoc.DefaultPageSettings.PaperSize.Height
            Dim largGrille As Integer
            Dim hautGrille As Integer
            Dim msg As String
            Dim largReel As Integer
            Dim rang As Integer
            Dim titre As String
            Dim FontTitre As Font
            Dim oBrush As SolidBrush
            Dim XTitre, YTitre, WTitre, HTitre As Single
            Dim oRectangle As System.Drawing.RectangleF
            Dim oPen As Pen
            Dim drawFormat As StringFormat
            Dim lineHeigth As Integer
            Dim reliquat As Integer
            Dim ordonnee As Integer


            '--------------------------------------------------------------
            '           affichage de l'image
            '--------------------------------------------------------------
            If AversPictureBox.Image IsNot Nothing Then
                Dim echelle As Single
                ' Images taller than a quarter of the page are scaled down to that height with
                ' their proportions kept. For a page 1170 high the limit is 292.5, so an image 585
                ' high gets a scale of 0.5 and is drawn at half size. Smaller images are drawn at
                ' their own size, centred horizontally at y 130.
                If AversPictureBox.Image.Height > hPage * 0.25 Then
                    echelle = hPage * 0.25 / AversPictureBox.Image.Height
                Else
                    echelle = 1
                End If
                hautGrille = AversPictureBox.Image.Height * echelle
                largGrille = AversPictureBox.Image.Width * echelle
                largReel = AversPictureBox.Image.Height
                posDepart = (wPage - largGrille) / 2
                e.Graphics.DrawImage(AversPictureBox.Image, posDepart, 130, largGrille, hautGrille)
            Else
                largReel = 0
                hautGrille = 0
                posDepart = wPage / 2
            End If
            '       hauteur de l'affichage pour 20 lignes
            '------------------------------------------------
            ordonnee = 130 + hautGrille + 25 * 13 - largReel
            ' Every text line is placed from rang: the label at rang + 50 * nligne and the value
            ' 20 below it. With no image rang is 100, so the first row's label sits at y 150, its
            ' value at 170, and the next row at 200.
            rang = 100 + hautGrille

            '--------------------------------------------------------------
            '           affichage du titre
            '--------------------------------------------------------------
            msg = TextBoxParticularite.Text & " (" & AnnéeTextBox.Text & ")"
            ' The gap between number and description shrinks as the description grows, never below
            ' 5 spaces. A 20-character description gives Int(28) = 28 spaces; one of 45 characters
            ' gives Int(0.5) = 0, raised to 5.
            reliquat = max(5, Int(-1.1 * msg.Length + 50))
            titre = "n° " & IDTextBox.Text & Space(reliquat) & msg
            FontTitre = New Font("Arial", 14, FontStyle.Bold)
            oBrush = New SolidBrush(System.Drawing.Color.MidnightBlue)
            ' The title frame is a green 640 x 25 rectangle at (80, 80), above the image, which
            ' starts at y 130.
            XTitre = 80R
            YTitre = 80R
            WTitre = 640R
            HTitre = 25R
            oRectangle = New RectangleF(XTitre, YTitre, WTitre, HTitre)
            oPen = New Pen(System.Drawing.Color.Green)
            e.Graphics.DrawRectangle(oPen, XTitre, YTitre, WTitre, HTitre)
            drawFormat = New System.Drawing.StringFormat()
            drawFormat.Alignment = StringAlignment.Near
            ' Mono's printer loses a text clipped to a rectangle: the lines that fit are drawn
            ' unclipped, the others left out.
            drawFormat.FormatFlags = StringFormatFlags.NoClip Or StringFormatFlags.LineLimit
            e.Graphics.DrawString(titre, FontTitre, oBrush, oRectangle, drawFormat)

            '--------------------------------------------------------------
            '           affichage des lignes d'informations
            '--------------------------------------------------------------
            lineHeigth = 50
            '                  ligne 1   Table choix "TITRE"
            'carnet pour le moment
            nligne = nligne + 1
            If afficherLigne(9) Then
                e.Graphics.DrawString("Série:", Police, Brushes.Blue, 100, rang + lineHeigth * nligne)
                e.Graphics.DrawString(ComboSerie.Text, Police2, Brushes.Maroon, 120, rang + 20 + lineHeigth * nligne)
            End If

            nligne = nligne + 1
            '                  ligne 1   Table choix "PAYS"
            If afficherLigne(3) Then
                e.Graphics.DrawString("Pays:", Police, Brushes.Blue, 100, rang + lineHeigth * nligne)
                e.Graphics.DrawString(PaysComboBox.Text, Police2, Brushes.Maroon, 120, rang + 20 + lineHeigth * nligne)
            End If
            '                  ligne 1   Table choix "Nbre_tirages"
            If afficherLigne(6) Then
                ' Left-column items use x 100 for the label and 120 for the value; right-column
                ' items use 400 and 420.
                e.Graphics.DrawString("Référence:", Police, Brushes.Blue, 400, rang + lineHeigth * nligne)
                e.Graphics.DrawString(txtboxNbTirages.Text, Police2, Brushes.Maroon, 420, rang + 20 + lineHeigth * nligne)
            End If

            '                  ligne 2   Table choix "Valeur_facialeTextBox"
            nligne = nligne + 1
            If afficherLigne(4) Then
                e.Graphics.DrawString("Valeur Faciale:", Police, Brushes.Blue, 100, rang + lineHeigth * nligne)
                e.Graphics.DrawString(Valeur_facialeTextBox.Text, Police2, Brushes.Maroon, 120, rang + 20 + lineHeigth * nligne)
            End If
            '                  ligne 2   Table choix "TextBoxGraveur"
            If afficherLigne(15) Then
                ' A non-empty LIBELLE_ setting replaces the default caption; otherwise the default
                ' shown in the Else branch is printed. The same rule applies to the other LIBELLE_
                ' values below.
                If LIBELLE_GRAVEUR <> "" Then
                    msg = LIBELLE_GRAVEUR & ":"
                Else
                    msg = "Auteur:"
                End If
                e.Graphics.DrawString(msg, Police, Brushes.Blue, 400, rang + lineHeigth * nligne)
                e.Graphics.DrawString(TextBoxGraveur.Text, Police2, Brushes.Maroon, 420, rang + 20 + lineHeigth * nligne)
            End If

            '                  ligne 3   Table choix "couleur"
            nligne = nligne + 1
            If afficherLigne(8) Then
                e.Graphics.DrawString("Couleur:", Police, Brushes.Blue, 100, rang + lineHeigth * nligne)
                e.Graphics.DrawString(TxtboxDiametre.Text, Police2, Brushes.Maroon, 120, rang + 20 + lineHeigth * nligne)
            End If
            '                  ligne 3   Table choix "TYPE PIECE"
            If afficherLigne(14) Then
                If LIBELLE_EPOQUE <> "" Then
                    msg = LIBELLE_EPOQUE & ":"
                Else
                    msg = "Type de poste:"
                End If
                e.Graphics.DrawString(msg, Police, Brushes.Blue, 400, rang + lineHeigth * nligne)
                e.Graphics.DrawString(CouleurComboBox.Text, Police2, Brushes.Maroon, 420, rang + 20 + lineHeigth * nligne)
            End If

            '                  ligne 4   Table choix "MonnaieComboBox.Text"
            nligne = nligne + 1
            If afficherLigne(12) Then
                e.Graphics.DrawString("Mode d'impression:", Police, Brushes.Blue, 100, rang + lineHeigth * nligne)
                e.Graphics.DrawString(DevisesComboBox.Text, Police2, Brushes.Maroon, 120, rang + 20 + lineHeigth * nligne)
            End If
            '                  ligne 4   Table choix "MATIERE"
            If afficherLigne(10) Then
                If LIBELLE_THEME <> "" Then
                    msg = LIBELLE_THEME & ":"
                Else
                    msg = "Thème:"
                End If
                e.Graphics.DrawString(msg, Police, Brushes.Blue, 400, rang + lineHeigth * nligne)
                e.Graphics.DrawString(MatièreComboBox.Text, Police2, Brushes.Maroon, 420, rang + 20 + lineHeigth * nligne)
            End If

            '                  ligne 5   Table choix "ComboBoxEtat"
            nligne = nligne + 1
            If afficherLigne(13) Then
                If LIBELLE_QUALITE <> "" Then
                    msg = LIBELLE_QUALITE & ":"
                Else
                    msg = "Qualité:"
                End If
                e.Graphics.DrawString(msg, Police, Brushes.Blue, 100, rang + lineHeigth * nligne)
                e.Graphics.DrawString(ComboBoxEtat.Text, Police2, Brushes.Maroon, 120, rang + 20 + lineHeigth * nligne)
            End If
            '                  ligne 5   Table choix "poids"
            If afficherLigne(11) Then
                If LIBELLE_POID <> "" Then
                    msg = LIBELLE_POID & ":"
                Else
                    msg = "Dentelure:"
                End If
                e.Graphics.DrawString(msg, Police, Brushes.Blue, 400, rang + lineHeigth * nligne)
                e.Graphics.DrawString(txtboxPoid.Text, Police2, Brushes.Maroon, 420, rang + 20 + lineHeigth * nligne)
            End If

            '                  ligne 6   Table choix "ValeurEstimeeTextBox"
            nligne = nligne + 2
            ' The price rows use three columns at x 100, 300 and 500, each value followed by
            ' SYMBOLE_DEVISE; the quantity rows use the same columns without the symbol.
            If afficherLigne(22) Then
                e.Graphics.DrawString("Cote Neuf:", Police, Brushes.Blue, 100, rang + lineHeigth * nligne)
                e.Graphics.DrawString(ValeurEstimeeTextBox.Text & " " & SYMBOLE_DEVISE, Police2, Brushes.Maroon, 120, rang + 20 + lineHeigth * nligne)
            End If

            If afficherLigne(25) Then
                e.Graphics.DrawString("Cote Neuf Char:", Police, Brushes.Blue, 300, rang + lineHeigth * nligne)
                e.Graphics.DrawString(CoteNCTextBox.Text & " " & SYMBOLE_DEVISE, Police2, Brushes.Maroon, 320, rang + 20 + lineHeigth * nligne)
            End If
            If afficherLigne(28) Then
                e.Graphics.DrawString("Cote Oblit:", Police, Brushes.Blue, 500, rang + lineHeigth * nligne)
                e.Graphics.DrawString(CoteOtextBox.Text & " " & SYMBOLE_DEVISE, Police2, Brushes.Maroon, 520, rang + 20 + lineHeigth * nligne)
            End If

            '                  ligne 7   Table choix "PrixAchatTextBox"
            nligne = nligne + 1
            If afficherLigne(23) Then
                e.Graphics.DrawString("Prix achat Neuf:", Police, Brushes.Blue, 100, rang + lineHeigth * nligne)
                e.Graphics.DrawString(PrixAchatTextBox.Text & " " & SYMBOLE_DEVISE, Police2, Brushes.Maroon, 120, rang + 20 + lineHeigth * nligne)
            End If

            If afficherLigne(26) Then
                e.Graphics.DrawString("Prix achat Neuf Char:", Police, Brushes.Blue, 300, rang + lineHeigth * nligne)
                e.Graphics.DrawString(PrixNCTextBox.Text & " " & SYMBOLE_DEVISE, Police2, Brushes.Maroon, 320, rang + 20 + lineHeigth * nligne)
            End If
            If afficherLigne(29) Then
                e.Graphics.DrawString("Prix achat Oblit:", Police, Brushes.Blue, 500, rang + lineHeigth * nligne)
                e.Graphics.DrawString(PrixOTextBox.Text & " " & SYMBOLE_DEVISE, Police2, Brushes.Maroon, 520, rang + 20 + lineHeigth * nligne)
            End If

            '                  ligne 7   Table choix "QuantitéTextBox"
            nligne = nligne + 1
            If afficherLigne(24) Then
                e.Graphics.DrawString("Qté Neuf:", Police, Brushes.Blue, 100, rang + lineHeigth * nligne)
                e.Graphics.DrawString(QuantitéTextBox.Text, Police2, Brushes.Maroon, 120, rang + 20 + lineHeigth * nligne)
            End If
            If afficherLigne(27) Then
                e.Graphics.DrawString("Qté Neuf Char:", Police, Brushes.Blue, 300, rang + lineHeigth * nligne)
                e.Graphics.DrawString(QuantitéNCTextBox.Text, Police2, Brushes.Maroon, 320, rang + 20 + lineHeigth * nligne)
            End If
            If afficherLigne(30) Then
                e.Graphics.DrawString("Qté  Oblit:", Police, Brushes.Blue, 500, rang + lineHeigth * nligne)
                e.Graphics.DrawString(QuantitéOTextBox.Text, Police2, Brushes.Maroon, 520, rang + 20 + lineHeigth * nligne)
            End If
            '                  ligne 8   Table choix "NotesTextBox"
            nligne = nligne + 2
            'afficher ce texte dans un rectangle
            If afficherLigne(21) Then
                '----dessin du rectangle
                e.Graphics.DrawString("Commentaires:", Police, Brushes.Blue, 100, rang + lineHeigth * nligne)
                Dim texteNotes As String = NotesTextBox.Text
                Dim policeNotes As Font = New Font("Arial", 12)
                Dim pinceauNotes As SolidBrush = New SolidBrush(Color.Maroon)
                Dim X As Single = 100R
                ' With no image, Y is 100 + 20 + 50 * 12 = 720, and the notes wrap within a box
                ' 600 wide starting at x 100.
                Dim Y As Single = rang + 20 + lineHeigth * nligne
                Dim largeurCadre As Single = 600R
                Dim hauteurCadre As Single = 600R
                Dim oRectangle2 = New RectangleF(X, Y, largeurCadre, hauteurCadre)
                Dim oPen2 = New Pen(System.Drawing.Color.White)
                e.Graphics.DrawRectangle(oPen2, X, Y, largeurCadre, hauteurCadre)
                Dim drawFormat2 As StringFormat = New System.Drawing.StringFormat()
                drawFormat2.Alignment = StringAlignment.Near
                drawFormat2.FormatFlags = StringFormatFlags.NoClip Or StringFormatFlags.LineLimit
                ' Dessiner le texte avec le cadre
                e.Graphics.DrawString(texteNotes, policeNotes, pinceauNotes, oRectangle2, drawFormat2)
            End If
        Catch ex As Exception
            MsgBox("pDoc_PrintPage " & ex.Message)
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Opens the Impression form modally; the two menu items below call the single-record and
    ''' all-rows print routines directly.
    ''' </summary>
    Private Sub ToolStripButton10_Click(sender As Object, e As EventArgs) Handles ToolStripButton10.Click
        Impression.ShowDialog()
    End Sub
    Private Sub ImprimerLaFicheCouranteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImprimerLaFicheCouranteToolStripMenuItem.Click
        ImpressionUnitaire()
    End Sub
    Private Sub ImprimerLesFichesDeLaListeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImprimerLesFichesDeLaListeToolStripMenuItem.Click
        ImpressionMultiple()
    End Sub
#End Region
#Region "Ancien menus ,a supprimer"
    Private Sub RenommerUneCollectionToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RenommerUneCollectionToolStripMenuItem.Click
        RenommerCollection.ShowDialog()
    End Sub

    ''' <summary>
    ''' Opens FrmNAV on frm_Navigateur.PAGE_PRINCIPALE, the same page ToolStripButton11 opens after
    ''' its checks.
    ''' </summary>
    Private Sub Button1_Click_11(sender As Object, e As EventArgs) Handles Button1.Click
        FrmNAV.ADRESSE_A_LANCER = frm_Navigateur.PAGE_PRINCIPALE
        FrmNAV.ShowDialog()
    End Sub

    ''' <summary>
    ''' Finds the extension of the fixed name "eeee.n" by scanning backwards from its last
    ''' character. At i = 0 it reads "n", at i = 1 it reads "." so pos becomes 1, and Mid(c, 6 - 1 +
    ''' 1) gives "n". With no period, pos stays 0 and Mid starts one past the end, giving an empty
    ''' string.
    ''' </summary>
    Private Sub Button3_Click_2(sender As Object, e As EventArgs) Handles Button3.Click
        Dim c As String
        c = "eeee.n"
        Dim i, pos, n As Integer
        Dim ext As String
        n = c.Length - 1
        pos = 0
        For i = 0 To n
            If Mid(c, c.Length - i, 1) = "." Then
                pos = i
                Exit For
            End If
        Next

        ext = Mid(c, c.Length - pos + 1)
        MsgBox(ext)
    End Sub

    Private Sub ComboBoxEtat_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxEtat.SelectedIndexChanged

    End Sub

    Private Sub ComboBoxCategorie_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxCategorie.SelectedIndexChanged

    End Sub

#End Region
#Region "----------------------Gestion des séries---------------------------"
    Private Sub ComboSerie_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboSerie.SelectedIndexChanged

    End Sub
    ''' <summary>
    ''' SaveEnregistrement is called before the series dialog opens; the menu item below opens the
    ''' same dialog without that call.
    ''' </summary>
    Private Sub Button4_Click_2(sender As Object, e As EventArgs) Handles Button4.Click
        SaveEnregistrement()
        Serie.ShowDialog()
    End Sub

    Private Sub SériesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SériesToolStripMenuItem.Click
        Serie.ShowDialog()
    End Sub

#End Region
#Region "----------------------Gestion du lien -----------------------------"
    ''' <summary>
    ''' Toggles between the edit box and the link label. "+" means the link is shown and a click
    ''' switches to editing; "-" means editing and a click shows the link again. The edit box
    ''' appears only when LIEN_VISIBLE is True.
    ''' </summary>
    Private Sub ButtonEditer_Click(sender As Object, e As EventArgs) Handles ButtonEditer.Click
        If ButtonEditer.Text = "+" Then
            TextBoxLien.Visible = LIEN_VISIBLE
            txtLien.Visible = False
            ButtonEditer.Text = "-"
        Else
            TextBoxLien.Visible = False
            txtLien.Visible = True
            ButtonEditer.Text = "+"
        End If
    End Sub
    Private Sub TextLien_TextChanged(sender As Object, e As EventArgs) Handles TextBoxLien.TextChanged
    End Sub

    Private Sub TextLien_Validated(sender As Object, e As EventArgs) Handles TextBoxLien.Validated

    End Sub

    ''' <summary>
    ''' When a non-empty edit box loses focus, its text becomes the link label's text, and the label
    ''' is shown if LIEN_VISIBLE allows. An empty box stays on the edit side with the button at "-".
    ''' </summary>
    Private Sub TextLien_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TextBoxLien.Validating
        If Trim(TextBoxLien.Text) <> "" Then
            TextBoxLien.Visible = False
            txtLien.Text = TextBoxLien.Text
            txtLien.Visible = LIEN_VISIBLE
            If LIEN_VISIBLE Then
                ButtonEditer.Text = "+"
            Else
                ButtonEditer.Text = "-"
            End If
        Else
            TextBoxLien.Visible = LIEN_VISIBLE
            txtLien.Visible = False
            ButtonEditer.Text = "-"
        End If

    End Sub

    Private Sub txtLien_Click(sender As Object, e As EventArgs) Handles txtLien.Click
        'à l'affichage du texte du lien,ne pas lancer l'action si un drag est activé
        'pb: tester qu'il y a eu un drag au lieu d'un click simple.
        If AUTORISER_DRAG Then
            ' This is the label's distance from the form's origin, rounded into an Integer: at
            ' Left 30 and Top 40 it is 50. A value different from initialPosition means the label
            ' has moved since that was recorded, so the click is taken as the end of a drag and
            ' opens nothing.
            Dim deplacement As Integer = Math.Sqrt(Math.Pow(txtLien.Left, 2) + Math.Pow(txtLien.Top, 2))
            If initialPosition <> deplacement Then
                Exit Sub
            End If
        End If

        Dim source As String
        Dim cle As String
        source = txtLien.Text
        ' Texts longer than 10 characters that start with "http" (which includes "https") go to
        ' LancerPageWeb3 after one host name is rewritten to another. Anything else, such as a
        ' file path, goes to Process.Start, whose errors are silently ignored.
        If source.Length > 10 Then
            cle = source.Substring(0, 4)
            If cle = "http" Then
                'remplacer philateliefrancaise.fr par phil-ouest.com
                source = source.Replace("philateliefrancaise.fr", "phil-ouest.com")
                LancerPageWeb3(source)
                Exit Sub
            End If
        End If
        Try
            Process.Start(source)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Applies the same visibility rules as TextLien_Validating whenever the label receives a
    ''' non-empty text; an empty text changes nothing.
    ''' </summary>
    Private Sub txtLien_TextChanged(sender As Object, e As EventArgs) Handles txtLien.TextChanged
        If Trim(txtLien.Text) <> "" Then
            TextBoxLien.Visible = False
            txtLien.Visible = LIEN_VISIBLE
            If LIEN_VISIBLE Then
                ButtonEditer.Text = "+"
            Else
                ButtonEditer.Text = "-"
            End If
        Else

        End If

    End Sub

    ''' <summary>
    ''' Needs an internet connection. Then the "MF" setting, which defaults to "0", decides between
    ''' the site-choice dialog and FrmNAV on the main page. In the second case a silent check of the
    ''' "principal" page can add a warning, and the navigator opens either way.
    ''' </summary>
    Private Sub ToolStripButton11_Click(sender As Object, e As EventArgs) Handles ToolStripButton11.Click
        If Not (IsConnectedToInternet()) Then
            MsgBox("veuillez vous connecter à Internet.")
            Exit Sub
        End If
        If GetSetting("DataWh", "ListItem", "MF", "0") = "0" Then
            ChoixSite.ShowDialog()
        Else
            If FrmNAV.Test_silencieux_Page_bloquee("principal") Then
                MsgBox("le site phil-ouest est temporairement bloqué, si le blocage persiste merci de contacter support@editeur.example en précisant le contenu de ce message.")
            End If
            FrmNAV.ADRESSE_A_LANCER = frm_Navigateur.PAGE_PRINCIPALE
            'traitement particulier en cas de blocage de la page de débutant
            FrmNAV.ShowDialog()
        End If

    End Sub
    ''' <summary>
    ''' Starts a new record through NouvelEnregistrement.
    ''' </summary>
    Private Sub SaisirManuellementToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SaisirManuellementToolStripMenuItem.Click
        NouvelEnregistrement()
    End Sub
#End Region

End Class
