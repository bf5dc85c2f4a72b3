' Shows the country flag picture on the main form and handles several other interactions there.
' Flags are image files in a per-user folder, named after the trimmed country text and looked up
' by extension in a fixed order; the flag context menu replaces a flag or removes it, and removing
' renames the file to a numbered copy rather than deleting it. A right-click on the records grid
' works in two steps: the MouseDown handler stores the pointer position and the selected rows, and
' the CellMouseClick handler restores those rows and places the menu there. When AUTORISER_DRAG is
' set, four text boxes can be dragged or widened through shared isDragging, isResizing, offset and
' start fields, and their geometry is written to the "DataWh" registry settings on release. The
' file also holds a record-count check for evaluation licences and a routine that rebuilds the
' AversPictureBox image through the clipboard.
Imports System.IO
Imports System
Imports System.Net.Http
Imports System.Data.OleDb
Imports Microsoft.Office.Interop

Partial Public Class Accueil
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loads the flag for the country shown in PaysComboBox into DrapeauPicturebx, then sets the
    ''' flag context menu and the picture border to match. Each of its three stages has its own Try
    ''' block, so a failure in one stage is reported and the next stage still runs.
    ''' </summary>
    Private Sub AfficherDrapeau()

        Dim Chemin_image As String
        ' The name is trimmed because it becomes part of a file name; the menu captions below use
        ' the untrimmed combo text instead.
        Dim Nom_pays As String = Trim(PaysComboBox.Text)

        Try

            Chemin_image = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\Collection Timbres\Drapeaux\"

            ' Extensions are tried in the order .jpg, .png, .jpeg, .bmp, and the first file that
            ' exists wins. For example, if both France.png and France.bmp exist, only France.png
            ' is shown.
            If My.Computer.FileSystem.FileExists(Chemin_image + Nom_pays & ".jpg") Then
                Try


                    Using fs = New System.IO.FileStream(Chemin_image + Nom_pays & ".jpg", System.IO.FileMode.Open)

                        DrapeauPicturebx.Image = System.Drawing.Image.FromStream(fs)

                    End Using

                Catch ex As Exception
                    ' Fallback when loading through the stream throws: the same file is loaded
                    ' again by path, and the event is reported with a tag that names the extension
                    ' branch.
                    DrapeauPicturebx.Image = System.Drawing.Image.FromFile(Chemin_image + Nom_pays & ".jpg")
                    EnvoyerPHP1("AFFICHAGE-DRAPEAU1-SECOURS-OK", ex.Message)
                End Try
            Else
                If My.Computer.FileSystem.FileExists(Chemin_image + Nom_pays & ".png") Then
                    Try


                        Using fs = New System.IO.FileStream(Chemin_image + Nom_pays & ".png", System.IO.FileMode.Open)

                            DrapeauPicturebx.Image = System.Drawing.Image.FromStream(fs)

                        End Using

                    Catch ex As Exception
                        DrapeauPicturebx.Image = System.Drawing.Image.FromFile(Chemin_image + Nom_pays & ".png")
                        EnvoyerPHP1("AFFICHAGE-DRAPEAU2-SECOURS-OK", ex.Message)
                    End Try
                Else
                    If My.Computer.FileSystem.FileExists(Chemin_image + Nom_pays & ".jpeg") Then
                        Try

                            Using fs = New System.IO.FileStream(Chemin_image + Nom_pays & ".jpeg", System.IO.FileMode.Open)

                                DrapeauPicturebx.Image = System.Drawing.Image.FromStream(fs)

                            End Using

                        Catch ex As Exception
                            DrapeauPicturebx.Image = System.Drawing.Image.FromFile(Chemin_image + Nom_pays & ".jpeg")
                            EnvoyerPHP1("AFFICHAGE-DRAPEAU3-SECOURS-OK", ex.Message)
                        End Try
                    Else
                        If My.Computer.FileSystem.FileExists(Chemin_image + Nom_pays & ".bmp") Then

                            Try

                                Using fs = New System.IO.FileStream(Chemin_image + Nom_pays & ".bmp", System.IO.FileMode.Open)

                                    DrapeauPicturebx.Image = System.Drawing.Image.FromStream(fs)

                                End Using

                            Catch ex As Exception
                                DrapeauPicturebx.Image = System.Drawing.Image.FromFile(Chemin_image + Nom_pays & ".bmp")
                                EnvoyerPHP1("AFFICHAGE-DRAPEAU4-SECOURS-OK", ex.Message)
                            End Try

                        Else
                            ' No file with any of the four extensions exists, so the picture is
                            ' cleared and the border stage below can show an empty frame.
                            DrapeauPicturebx.Image = Nothing

                        End If
                    End If
                End If
            End If

        Catch ex As Exception
            EnvoyerPHP1("PB-AFFICHAGE-DRAPEAU1", ex.Message)
        End Try

        Try

            ' The flag menu is attached only when a country is entered, so with an empty combo a
            ' right-click on the picture offers nothing. The two captions name the country the
            ' action will apply to.
            If Nom_pays.Length > 0 Then
                DrapeauPicturebx.ContextMenuStrip = ContextMenuDrapeau
                ToolStripMenuItem23.Text = "Supprimer le drapeau du pays " & PaysComboBox.Text
                ToolStripMenuItem25.Text = "Choisir un drapeau pour le pays " & PaysComboBox.Text

            Else
                DrapeauPicturebx.ContextMenuStrip = Nothing
            End If
        Catch ex As Exception
            EnvoyerPHP1("PB-AFFICHAGE-DRAPEAU2", ex.Message)
        End Try

        Try
            ' A visible border appears only when a country is entered but no flag was found,
            ' marking an empty slot. A raised 3D border is used on the two dark backgrounds
            ' (DimGray or RGB 54,54,54) and a single line otherwise. In every other case there is
            ' no border.
            If Nom_pays.Length > 0 AndAlso DrapeauPicturebx.Image Is Nothing Then

                If BackColor = Color.DimGray Or BackColor = Color.FromArgb(54, 54, 54) Then
                    DrapeauPicturebx.BorderStyle = BorderStyle.Fixed3D
                Else
                    DrapeauPicturebx.BorderStyle = BorderStyle.FixedSingle
                End If

            Else
                DrapeauPicturebx.BorderStyle = BorderStyle.None
            End If
        Catch ex As Exception
            EnvoyerPHP1("PB-AFFICHAGE-DRAPEAU3", ex.Message)
        End Try

    End Sub


    ''' <summary>
    ''' Removes the current country's flag without deleting anything: each file named after the
    ''' country, under any of the four extensions, is renamed to the first free numbered name. It
    ''' does nothing when no flag is displayed.
    ''' </summary>
    Private Sub ToolStripMenuItem23_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem23.Click
        SaveEnregistrement()
        Dim chemin, pays, ext As String
        If DrapeauPicturebx.Image Is Nothing Then
            Exit Sub
        Else
            chemin = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\Collection Timbres\Drapeaux\"
            pays = Trim(PaysComboBox.Text)
            ' The picture is emptied before the files are renamed, and the border check at the end
            ' relies on Image being Nothing here.
            DrapeauPicturebx.Image.Dispose()
            DrapeauPicturebx.Image = Nothing

            For index = 1 To 4
                If index = 1 Then ext = ".jpg"
                If index = 2 Then ext = ".png"
                If index = 3 Then ext = ".jpeg"
                If index = 4 Then ext = ".bmp"
                If My.Computer.FileSystem.FileExists(chemin + pays & ext) Then
                    Dim increm As Integer = 0
                    ' Counts up from 1 until a free name is found. For example, if France(1).jpg
                    ' already exists, France.jpg becomes France(2).jpg. RenameFile receives only a
                    ' file name, so the renamed file stays in the flags folder.
                    Do
                        increm = increm + 1

                        Dim indexinc As String = Trim(increm.ToString)

                        If File.Exists(chemin + pays + "(" + indexinc + ")" + ext) = False Then
                            Try
                                My.Computer.FileSystem.RenameFile(chemin + pays & ext, pays + "(" + indexinc + ")" + ext)
                            Catch ex As Exception
                                EnvoyerPHP1("PB-SUPP-DRAPEAU1", ex.Message)
                            End Try
                            Exit Do
                        End If
                    Loop
                End If
            Next

            Try


                ' Same border rule as AfficherDrapeau. Because the image was just cleared, this
                ' shows the empty-slot frame whenever a country is entered.
                If pays.Length > 0 AndAlso DrapeauPicturebx.Image Is Nothing Then

                    If BackColor = Color.DimGray Or BackColor = Color.FromArgb(54, 54, 54) Then
                        DrapeauPicturebx.BorderStyle = BorderStyle.Fixed3D
                    Else
                        DrapeauPicturebx.BorderStyle = BorderStyle.FixedSingle
                    End If

                Else
                    DrapeauPicturebx.BorderStyle = BorderStyle.None
                End If
            Catch ex As Exception
                EnvoyerPHP1("PB-SUPP-DRAPEAU2", ex.Message)
            End Try

        End If
    End Sub

    ''' <summary>
    ''' Lets the user pick an image file as the flag for the current country. Any existing flag
    ''' files for that country are renamed out of the way, the chosen file is copied into the flags
    ''' folder under the country name and keeps its own extension, and the copy is displayed.
    ''' </summary>
    Private Sub ToolStripMenuItem25_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem25.Click
        SaveEnregistrement()
        Dim chemin, chemin_source, chem_image, chemin_selec, pays, ext As String

        OpenFileDialog1.Filter = "Images (*.PNG*;*.JPG;.BMP;*.JPEG)|*.PNG;*.JPG;*.BMP;*.JPEG"

        chemin = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\Collection Timbres\Drapeaux\"

        ' The dialog opens in the folder last used for flags, stored under "CHDR". If no value is
        ' stored, or the stored folder no longer exists, it opens in the flags folder itself.
        chem_image = GetSetting("DataWh", "ListItem", "CHDR", chemin)

        If My.Computer.FileSystem.DirectoryExists(chem_image) Then
            OpenFileDialog1.InitialDirectory = chem_image
        Else
            OpenFileDialog1.InitialDirectory = chemin
        End If


        OpenFileDialog1.Title = "Choisir un drapeau pour le pays " & PaysComboBox.Text

        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then

            Try

                chemin_source = OpenFileDialog1.FileName
                Dim fi1 As New IO.FileInfo(chemin_source)
                Dim dr1 As String = fi1.DirectoryName
                ' The folder of the chosen file is saved at once, so the next dialog opens there
                ' even if the copy below fails.
                SaveSetting("DataWh", "ListItem", "CHDR", dr1)
            Catch ex As Exception
                MessageBox.Show(ex.Message)
                EnvoyerPHP1("PB-AJOUT-DRAPEAU1", ex.Message)
                Exit Sub
            End Try

        Else
            ' If the dialog is cancelled, nothing is renamed or copied.
            Exit Sub
        End If


        pays = Trim(PaysComboBox.Text)


        For index = 1 To 4
            If index = 1 Then ext = ".jpg"
            If index = 2 Then ext = ".png"
            If index = 3 Then ext = ".jpeg"
            If index = 4 Then ext = ".bmp"

            ' Files are compared case-insensitively against the chosen source, so picking a file
            ' that is already the country's flag in the flags folder does not rename that file
            ' away before it is copied.
            If LCase(chemin + pays & ext) <> LCase(chemin_source) Then
                If My.Computer.FileSystem.FileExists(chemin + pays & ext) Then
                    Dim increm As Integer = 0
                    Do
                        increm = increm + 1

                        Dim indexinc As String = Trim(increm.ToString)

                        If File.Exists(chemin + pays + "(" + indexinc + ")" + ext) = False Then
                            Try
                                My.Computer.FileSystem.RenameFile(chemin + pays & ext, pays + "(" + indexinc + ")" + ext)
                            Catch ex As Exception
                                EnvoyerPHP1("PB-AJOUT-DRAPEAU2", ex.Message)
                            End Try
                            Exit Do
                        End If
                    Loop
                End If
            Else

            End If
        Next

        Try
            chemin_selec = Path.GetExtension(chemin_source)

            ' The copy overwrites the target and keeps the source extension with its case. For
            ' example, choosing D:\img\fr.PNG for the country France writes France.PNG in the
            ' flags folder.
            My.Computer.FileSystem.CopyFile(chemin_source, chemin & pays & chemin_selec, True)

            Using fs = New System.IO.FileStream(chemin & pays & chemin_selec, System.IO.FileMode.Open)

                DrapeauPicturebx.Image = System.Drawing.Image.FromStream(fs)

            End Using

        Catch ex As Exception
            ' A load error whose message contains "paramètre" is shown to the user as an
            ' unsupported image encoding. Every load error is also reported.
            If ex.Message.Contains("paramètre") Then MsgBox("Le codage de cette image n'est pas pris en charge", MsgBoxStyle.Critical)
            EnvoyerPHP1("PB-AJOUT-DRAPEAU3", ex.Message)

        End Try

        Try

            If pays.Length > 0 AndAlso DrapeauPicturebx.Image Is Nothing Then

                If BackColor = Color.DimGray Or BackColor = Color.FromArgb(54, 54, 54) Then
                    DrapeauPicturebx.BorderStyle = BorderStyle.Fixed3D
                Else
                    DrapeauPicturebx.BorderStyle = BorderStyle.FixedSingle
                End If

            Else
                DrapeauPicturebx.BorderStyle = BorderStyle.None
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' On a left click, opens the flag menu at the click point. When dragging is enabled, the menu
    ''' opens only if the rounded distance of the picture's top-left corner from its container
    ''' origin equals initialPosition. For example, Left 30 and Top 40 give a distance of 50.
    ''' </summary>
    Private Sub DrapeauPicturebx_Click(sender As Object, e As MouseEventArgs) Handles DrapeauPicturebx.MouseClick

        If e.Button = Windows.Forms.MouseButtons.Left Then

            If AUTORISER_DRAG = True Then

                Dim distance As Integer = CInt(Math.Sqrt(DrapeauPicturebx.Left ^ 2 + DrapeauPicturebx.Top ^ 2))

                If initialPosition = distance Then
                    ContextMenuDrapeau.Show(DirectCast(sender, Control), e.Location)
                End If
                Exit Sub
            End If

            ContextMenuDrapeau.Show(DirectCast(sender, Control), e.Location)
        End If


    End Sub

    ''' <summary>
    ''' Returns True when the record count is over the evaluation limit, after asking whether to buy
    ''' and opening Commander if the answer is yes. The check runs when STATUTLICENCE is not 3, or
    ''' when it is 3, VCOMP is false and vval() returns false.
    ''' </summary>
    Public Function ControlEvalTropdeFiches() As Boolean
        Dim TropdeFiches As Boolean = False
        If STATUTLICENCE <> 3 OrElse Not VCOMP And STATUTLICENCE = 3 AndAlso Not vval() Then
            Dim CompteFich As Integer
            Try

                ' The count query is tried twice. If both attempts throw, the count is taken as 0,
                ' which never reaches the limit.
                CompteFich = MonnaieTableAdapter.CountDeMonnaie
            Catch ex As Exception
                Try

                    CompteFich = MonnaieTableAdapter.CountDeMonnaie
                Catch ex1 As Exception
                    CompteFich = 0
                End Try

            End Try
            ' Evaluates as (status not 3 and more than 99 records) or (status 3 and more than 120
            ' records). For example, 100 records blocks status 1 but not status 3.
            If STATUTLICENCE <> 3 And CompteFich > 99 OrElse STATUTLICENCE = 3 And CompteFich > 120 Then

                Dim reponse As String = MsgBox("Vous utilisez une version d'évaluation." & vbCrLf & "Pour enlever cette limitation, vous devez acquérir la version complète" & vbCrLf & "Souhaitez-vous acheter la version complète maintenant ?", MsgBoxStyle.YesNo, "Version d'évaluation")
                If reponse = vbYes Then
                    Commander.ShowDialog()
                End If

                TropdeFiches = True

            End If

        End If
        Return TropdeFiches
    End Function

    ''' <summary>
    ''' Handles a right-click on a data row; headers give RowIndex -1 and are ignored. Selected
    ''' cells are turned into whole selected rows, menu items are enabled or disabled by row count,
    ''' and ContextMenuStrip2 is shown at the position captured in MouseDown.
    ''' </summary>
    Private Sub MonnaieDataGridView_CellMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles MonnaieDataGridView.CellMouseClick

        Dim hti = MonnaieDataGridView.HitTest(e.X, e.Y)

        Dim nbselect As Integer = 0

        If e.Button = MouseButtons.Right AndAlso e.RowIndex > -1 Then

            ' Mono's grid has already moved the selection to the clicked cell: the rows selected
            ' at the press come back when the click landed on one of them.
            If LignesAuClicDroit.Contains(e.RowIndex) Then
                For Each ligne As Integer In LignesAuClicDroit
                    MonnaieDataGridView.Rows(ligne).Selected = True
                Next
            End If

            ' If the clicked row already holds a selected cell, every row with at least one
            ' selected cell is selected in full and counted once. Otherwise the selection is reset
            ' to the clicked row alone.
            If LigneActive(e.RowIndex) = True Then

                Dim i, j As Integer
                For i = 0 To MonnaieDataGridView.RowCount - 1
                    For j = 0 To MonnaieDataGridView.ColumnCount - 1
                        If MonnaieDataGridView.Rows(i).Cells(j).Selected = True Then

                            MonnaieDataGridView.Rows(i).Selected = True
                            nbselect = nbselect + 1
                            Exit For
                        End If
                    Next j
                Next i

            Else

                ' Moving CurrentCell before clearing keeps the grid's current row on the clicked
                ' record. In this branch nbselect stays 0, so the single-row menu items remain
                ' enabled.
                MonnaieDataGridView.CurrentCell = MonnaieDataGridView.Rows(e.RowIndex).Cells(0)

                MonnaieDataGridView.ClearSelection()

                MonnaieDataGridView.Rows(e.RowIndex).Selected = True

            End If

            ' Moving a record and searching its image apply to one record, so both items are
            ' disabled when two or more rows are selected.
            If nbselect > 1 Then
                DeplacerTSMenu.Enabled = False
                RechercherLimageToolStripMenuItem1.Enabled = False
            Else
                DeplacerTSMenu.Enabled = True
                RechercherLimageToolStripMenuItem1.Enabled = True
            End If


            ContextMenuStrip2.Show(MonnaieDataGridView, New Point(MouseX, MouseY))

        End If

    End Sub
    ''' <summary>
    ''' Returns True when any cell of row indice is selected. The index must be a valid row, because
    ''' Rows(indice) is read directly.
    ''' </summary>
    Private Function LigneActive(ByVal indice As Integer) As Boolean

        Dim lacol As Boolean = False
        Dim j As Integer
        For j = 0 To MonnaieDataGridView.ColumnCount - 1
            If MonnaieDataGridView.Rows(indice).Cells(j).Selected = True Then
                lacol = True

                Exit For
            End If
        Next j

        Return lacol

    End Function
    ''' <summary>
    ''' Distinct row indexes that had a selected cell when the mouse was pressed on the grid. It is
    ''' filled by MonnaieDataGridView_MouseDown and read by the CellMouseClick handler.
    ''' </summary>
    Private LignesAuClicDroit As New List(Of Integer)

    Private Sub MonnaieDataGridView_MouseDown(sender As Object, e As MouseEventArgs) Handles MonnaieDataGridView.MouseDown
        MouseX = e.X
        MouseY = e.Y
        ' Records the pointer position for the context menu and captures the selection before the
        ' click can change it. The press arrives before CellMouseClick, which relies on both
        ' values.
        LignesAuClicDroit = MonnaieDataGridView.SelectedCells.Cast(Of DataGridViewCell).Select(Function(c) c.RowIndex).Distinct().ToList()

    End Sub

    Private Sub SupprimerTSMenu_Click(sender As Object, e As EventArgs) Handles SupprimerTSMenu.Click

        SupprimerFiche()

    End Sub
    Private Sub DupliquerTSMenu_Click(sender As Object, e As EventArgs) Handles DupliquerTSMenu.Click
        copier_fiche_multiple()
    End Sub

    Private Sub TransfererTSMenu_Click(sender As Object, e As EventArgs) Handles TransfererTSMenu.Click

        CopierVersAutreBiblio.ShowDialog()

    End Sub

    Private Sub DeplacerTSMenu_Click(sender As Object, e As EventArgs) Handles DeplacerTSMenu.Click
        RenumFiche.ShowDialog()
    End Sub

    ''' <summary>
    ''' Checks whether the AversPictureBox image can still be encoded and, if it cannot, replaces it
    ''' with a copy made through the clipboard. It does nothing during DEMARRAGE.
    ''' </summary>
    Private Sub Reparation_Images()


        If DEMARRAGE = True Then Exit Sub

        Dim DGViewsauvegardee As Boolean

        Try
            ' Runs only when the grid is sorted on the "Num" column. With no sorted column,
            ' reading Name throws, and that case is treated as sorted too.
            DGViewsauvegardee = MonnaieDataGridView.SortedColumn.Name = "Num"
        Catch ex As Exception
            DGViewsauvegardee = True
        End Try

        If DGViewsauvegardee = True Then

            Dim img As System.Drawing.Image = Me.AversPictureBox.Image
            If img IsNot Nothing Then

                Try

                    Using ms As New System.IO.MemoryStream()

                        ' The image is saved to a throwaway memory stream only to test whether
                        ' encoding in its own format still works. The stream is discarded.
                        img.Save(ms, img.RawFormat)

                    End Using

                Catch ex As Exception

                    ' Only this HResult triggers the repair. Copying the image to the clipboard
                    ' and reading it back gives the box a new image object, and the record ID is
                    ' reported whether the repair succeeds or fails.
                    If ex.HResult = -2147467259 Then
                        Try
                            My.Computer.Clipboard.SetImage(img)
                            AversPictureBox.Image = My.Computer.Clipboard.GetImage()
                            Clipboard.Clear()
                            EnvoyerPHP_async("REPARATION_IMAGE", IDTextBox.Text)
                        Catch exc As Exception
                            EnvoyerPHP_async("PB_REPAR_IMAGE" & "|" & IDTextBox.Text, exc.Message)
                        End Try

                    End If

                End Try

            End If
        End If

    End Sub
    Private Sub RechercherLimageToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles RechercherLimageToolStripMenuItem1.Click, RechercherLimageToolStripMenuItem.Click


        RechercherImage()

    End Sub


    Private Sub ChargerLimageToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ChargerLimageToolStripMenuItem.Click
        ' Runs the same code as the BtAvers button by simulating its click.
        BtAvers.PerformClick()

    End Sub

    Private Sub MonnaieDataGridView_KeyDown(sender As Object, e As KeyEventArgs) Handles MonnaieDataGridView.KeyDown

        If e.KeyCode = Keys.Delete Then

            ' The Delete key deletes records in the same way as the Supprimer menu item.
            SupprimerFiche()

        Else

        End If

    End Sub


    Private Sub TextBoxCollecCourante_MouseDown(sender As Object, e As MouseEventArgs) Handles TextBoxCollecCourante.MouseDown
        ' The flag is set before ShowDialog, so it is already in place when the modal dialog
        ' opens.
        OuvrirCollection.AppelTextBoxCollecCourante = True
        OuvrirCollection.ShowDialog()

    End Sub


    ''' <summary>
    ''' Starts a resize when the press is near the right edge and a drag otherwise. Only the left
    ''' button counts, and only while AUTORISER_DRAG is set. The drag and resize fields used here
    ''' are shared by every movable text box in this file.
    ''' </summary>
    Private Sub TextBoxParticularite_MouseDown(sender As Object, e As MouseEventArgs) Handles TextBoxParticularite.MouseDown
        If AUTORISER_DRAG = False Then Exit Sub

        If e.Button = MouseButtons.Left Then
            If IsNearRightEdge(DirectCast(sender, Control), e.X) Then
                isResizing = True
                startX = e.X
                startWidth = TextBoxParticularite.Width
            Else
                isDragging = True
                offsetX = e.X
                offsetY = e.Y
                Cursor = Cursors.SizeAll
            End If
        End If
    End Sub

    Private Sub TextBoxParticularite_MouseMove(sender As Object, e As MouseEventArgs) Handles TextBoxParticularite.MouseMove
        If AUTORISER_DRAG = False Then Exit Sub

        If isResizing Then

            Dim tbox As TextBox = TextBoxParticularite
            ' The new width is the starting width plus the horizontal travel since the press, and
            ' it is applied only above 10 pixels. For example, a start width of 120, a press at X
            ' 115 and a pointer at X 80 give a width of 85.
            Dim newWidth = startWidth + (e.X - startX)
            If newWidth > 10 Then
                tbox.Width = newWidth
            End If
        ElseIf isDragging Then
            Label14.BringToFront()
            TextBoxParticularite.BringToFront()
            ' e.X and e.Y are relative to the moving box, so adding their offset from the grab
            ' point keeps that point under the pointer. The label moves by the same amount so it
            ' stays aligned with its box.
            TextBoxParticularite.Left += e.X - offsetX
            TextBoxParticularite.Top += e.Y - offsetY

            Label14.Left += e.X - offsetX
            Label14.Top += e.Y - offsetY

        Else
            ' With no button held, the cursor only signals which action a press would start.
            If IsNearRightEdge(DirectCast(sender, Control), e.X) Then
                TextBoxParticularite.Cursor = Cursors.SizeWE
            Else
                TextBoxParticularite.Cursor = Cursors.SizeAll
            End If
        End If
    End Sub

    ''' <summary>
    ''' Ends the drag or resize and writes the new left/top or width to the "DataWh" settings, keyed
    ''' by control name. The label's position is saved with the box it follows.
    ''' </summary>
    Private Sub TextBoxParticularite_MouseUp(sender As Object, e As MouseEventArgs) Handles TextBoxParticularite.MouseUp
        If isDragging Then
            TextBoxParticularite.BringToFront()
            isDragging = False
            Cursor = Cursors.Default

            SaveSetting("DataWh", "TextBoxParticularite", "left", TextBoxParticularite.Left)
            SaveSetting("DataWh", "TextBoxParticularite", "top", TextBoxParticularite.Top)
            SaveSetting("DataWh", "Label14", "left", Label14.Left)
            SaveSetting("DataWh", "Label14", "top", Label14.Top)

        End If
        If isResizing Then
            isResizing = False

            SaveSetting("DataWh", "TextBoxParticularite", "width", TextBoxParticularite.Width)

        End If
    End Sub

    ''' <summary>
    ''' Same press logic as TextBoxParticularite, applied to TxtboxDiametre with Label7 as its
    ''' companion label.
    ''' </summary>
    Private Sub TxtboxDiametre_MouseDown(sender As Object, e As MouseEventArgs) Handles TxtboxDiametre.MouseDown
        If AUTORISER_DRAG = False Then Exit Sub

        If e.Button = MouseButtons.Left Then
            If IsNearRightEdge(DirectCast(sender, Control), e.X) Then
                isResizing = True
                startX = e.X
                startWidth = TxtboxDiametre.Width
            Else
                isDragging = True
                offsetX = e.X
                offsetY = e.Y
                Cursor = Cursors.SizeAll
            End If
        End If
    End Sub

    Private Sub TxtboxDiametre_MouseMove(sender As Object, e As MouseEventArgs) Handles TxtboxDiametre.MouseMove
        If AUTORISER_DRAG = False Then Exit Sub

        If isResizing Then

            Dim tbox As TextBox = TxtboxDiametre
            ' Width rule as for TextBoxParticularite: starting width plus horizontal travel,
            ' applied only above 10.
            Dim newWidth = startWidth + (e.X - startX)
            If newWidth > 10 Then
                tbox.Width = newWidth
            End If
        ElseIf isDragging Then
            Label7.BringToFront()
            TxtboxDiametre.BringToFront()
            ' Moves the box and Label7 by the same offset so they stay together.
            TxtboxDiametre.Left += e.X - offsetX
            TxtboxDiametre.Top += e.Y - offsetY

            Label7.Left += e.X - offsetX
            Label7.Top += e.Y - offsetY

        Else
            If IsNearRightEdge(DirectCast(sender, Control), e.X) Then
                TxtboxDiametre.Cursor = Cursors.SizeWE
            Else
                TxtboxDiametre.Cursor = Cursors.SizeAll
            End If
        End If
    End Sub

    ''' <summary>
    ''' Saves TxtboxDiametre and Label7 positions, or the box width, under their own keys.
    ''' </summary>
    Private Sub TxtboxDiametre_MouseUp(sender As Object, e As MouseEventArgs) Handles TxtboxDiametre.MouseUp
        If isDragging Then
            TxtboxDiametre.BringToFront()
            isDragging = False
            Cursor = Cursors.Default

            SaveSetting("DataWh", "TxtboxDiametre", "left", TxtboxDiametre.Left)
            SaveSetting("DataWh", "TxtboxDiametre", "top", TxtboxDiametre.Top)
            SaveSetting("DataWh", "Label7", "left", Label7.Left)
            SaveSetting("DataWh", "Label7", "top", Label7.Top)

        End If
        If isResizing Then
            isResizing = False

            SaveSetting("DataWh", "TxtboxDiametre", "width", TxtboxDiametre.Width)

        End If
    End Sub

    ''' <summary>
    ''' Same press logic, applied to txtboxNbTirages with Label6 as its companion label.
    ''' </summary>
    Private Sub txtboxNbTirages_MouseDown(sender As Object, e As MouseEventArgs) Handles txtboxNbTirages.MouseDown
        If AUTORISER_DRAG = False Then Exit Sub

        If e.Button = MouseButtons.Left Then
            If IsNearRightEdge(DirectCast(sender, Control), e.X) Then
                isResizing = True
                startX = e.X
                startWidth = txtboxNbTirages.Width
            Else
                isDragging = True
                offsetX = e.X
                offsetY = e.Y
                Cursor = Cursors.SizeAll
            End If
        End If
    End Sub

    Private Sub txtboxNbTirages_MouseMove(sender As Object, e As MouseEventArgs) Handles txtboxNbTirages.MouseMove
        If AUTORISER_DRAG = False Then Exit Sub

        If isResizing Then

            Dim tbox As TextBox = txtboxNbTirages
            Dim newWidth = startWidth + (e.X - startX)
            If newWidth > 10 Then
                tbox.Width = newWidth
            End If
        ElseIf isDragging Then
            Label6.BringToFront()
            txtboxNbTirages.BringToFront()
            ' Moves the box and Label6 by the same offset so they stay together.
            txtboxNbTirages.Left += e.X - offsetX
            txtboxNbTirages.Top += e.Y - offsetY

            Label6.Left += e.X - offsetX
            Label6.Top += e.Y - offsetY

        Else
            If IsNearRightEdge(DirectCast(sender, Control), e.X) Then
                txtboxNbTirages.Cursor = Cursors.SizeWE
            Else
                txtboxNbTirages.Cursor = Cursors.SizeAll
            End If
        End If
    End Sub

    ''' <summary>
    ''' Saves txtboxNbTirages and Label6 positions, or the box width, under their own keys.
    ''' </summary>
    Private Sub txtboxNbTirages_MouseUp(sender As Object, e As MouseEventArgs) Handles txtboxNbTirages.MouseUp
        If isDragging Then
            txtboxNbTirages.BringToFront()
            isDragging = False
            Cursor = Cursors.Default

            SaveSetting("DataWh", "txtboxNbTirages", "left", txtboxNbTirages.Left)
            SaveSetting("DataWh", "txtboxNbTirages", "top", txtboxNbTirages.Top)
            SaveSetting("DataWh", "Label6", "left", Label6.Left)
            SaveSetting("DataWh", "Label6", "top", Label6.Top)

        End If
        If isResizing Then
            isResizing = False

            SaveSetting("DataWh", "txtboxNbTirages", "width", txtboxNbTirages.Width)

        End If
    End Sub
    ''' <summary>
    ''' Same press logic, applied to TextBoxGraveur with Label16 as its companion label.
    ''' </summary>
    Private Sub TextBoxGraveur_MouseDown(sender As Object, e As MouseEventArgs) Handles TextBoxGraveur.MouseDown
        If AUTORISER_DRAG = False Then Exit Sub

        If e.Button = MouseButtons.Left Then
            If IsNearRightEdge(DirectCast(sender, Control), e.X) Then
                isResizing = True
                startX = e.X
                startWidth = TextBoxGraveur.Width
            Else
                isDragging = True
                offsetX = e.X
                offsetY = e.Y
                Cursor = Cursors.SizeAll
            End If
        End If
    End Sub

    Private Sub TextBoxGraveur_MouseMove(sender As Object, e As MouseEventArgs) Handles TextBoxGraveur.MouseMove
        If AUTORISER_DRAG = False Then Exit Sub

        If isResizing Then

            Dim tbox As TextBox = TextBoxGraveur
            Dim newWidth = startWidth + (e.X - startX)
            If newWidth > 10 Then
                tbox.Width = newWidth
            End If
        ElseIf isDragging Then
            Label16.BringToFront()
            TextBoxGraveur.BringToFront()
            ' Moves the box and Label16 by the same offset so they stay together.
            TextBoxGraveur.Left += e.X - offsetX
            TextBoxGraveur.Top += e.Y - offsetY

            Label16.Left += e.X - offsetX
            Label16.Top += e.Y - offsetY
        Else
            ' With no button held, the cursor shows a horizontal resize near the right edge and a
            ' move everywhere else.
            If IsNearRightEdge(DirectCast(sender, Control), e.X) Then
                TextBoxGraveur.Cursor = Cursors.SizeWE
            Else
                TextBoxGraveur.Cursor = Cursors.SizeAll
            End If
        End If
    End Sub


End Class
