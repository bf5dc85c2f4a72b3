' Handles the main form's record editing: it creates a new record with the next sequence number
' and default field values, saves the record when the user moves around, adds new states and
' series to their lookup tables, prints the grid, and lays out the grid and search box on resize.
' Control comes in through menu, navigator and grid events, which call SaveEnregistrement before
' other windows open and NouvelEnregistrement to add a row. Public fields hold the connection
' string, the per-field defaults ("None" meaning no default), the licence status and the layout
' units that Redimensionner and PositionNomCollection share. SetupThePrinting must run before a
' print starts, because the PrintPage handler draws with the grid printer it creates.
Imports System.text
Imports System.Data.OleDb
Imports Microsoft.Office.Interop
Imports System.IO
Imports System.Windows.Forms
Imports System.Net.Mail

Partial Public Class Accueil
    Inherits System.Windows.Forms.Form

    Friend WithEvents MonnaieDataGridView As System.Windows.Forms.DataGridView
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents MyPrintDocument As System.Drawing.Printing.PrintDocument
    Friend WithEvents QuantitéTextBox As System.Windows.Forms.TextBox
    Friend WithEvents DrapeauPicturebx As Windows.Forms.PictureBox
    Friend WithEvents CheckBoxPossession As Windows.Forms.CheckBox
    ''' <summary>
    ''' Fills MonnaieDBDataSet.Etat after MettreAjourTableEtat inserts a new state, so the state
    ''' list shows the new entry.
    ''' </summary>
    Friend WithEvents EtatTableAdapter As MonnaieDBDataSetTableAdapters.EtatTableAdapter
    Friend WithEvents CheckBoxPercee As Windows.Forms.CheckBox
    Friend WithEvents ComboBoxCategorie As Windows.Forms.ComboBox
    Friend WithEvents TextBoxParticularite As Windows.Forms.TextBox
    Friend WithEvents ComboBoxEtat As Windows.Forms.ComboBox
    Friend WithEvents DateTimePicker1 As Windows.Forms.DateTimePicker
    Friend WithEvents TxtBoxDateAcq As Windows.Forms.TextBox
    Friend WithEvents PictureSite As Windows.Forms.PictureBox

    ''' <summary>
    ''' Created by SetupThePrinting and used by MyPrintDocument_PrintPage, so it must be assigned
    ''' before any print or preview begins.
    ''' </summary>
    Private MyDataGridViewPrinter As DataGridViewPrinter
    ''' <summary>
    ''' Set to False once MettreAjourTableSerie has inserted a new series and reloaded the Serie
    ''' table.
    ''' </summary>
    Public RECHARGER_SERIE As Boolean
    ''' <summary>
    ''' Set to False once MettreAjourTableEtat has inserted a new state and reloaded the Etat table.
    ''' </summary>
    Public RECHARGER_ETAT As Boolean

    ''' <summary>
    ''' Per-field defaults that NouvelEnregistrement copies into a new record; the text "None" means
    ''' the field is left blank.
    ''' </summary>
    Public PAYS_DEFAUT As String
    Public DEVISE_DEFAUT As String
    Public CATEGORIE_DEFAUT As String
    Public ETAT_DEFAUT As String
    ''' <summary>
    ''' Only the value "O" makes NouvelEnregistrement fill the acquisition date with the current
    ''' date and time.
    ''' </summary>
    Public DATE_DEFAUT As String
    ''' <summary>
    ''' Copied as text into the three quantity boxes of each new record.
    ''' </summary>
    Public NB_NEUF_DEFAUT As String
    Public NB_NEUF_CHAR_DEFAUT As String
    Public NB_OBLITERE_DEFAUT As String

    ''' <summary>
    ''' NouvelEnregistrement tests only the values 1 and 3: with 1, adding is capped above 60
    ''' records, and with 3, above 109 records unless vval or VCOMP allows it.
    ''' </summary>
    Public STATUTLICENCE As Short

    ''' <summary>
    ''' While True, leaving a grid row does not trigger SaveEnregistrement.
    ''' </summary>
    Public FLAG_SUP_ADD As Boolean
    ''' <summary>
    ''' Every OleDb connection opened in this file is built from this string.
    ''' </summary>
    Public CNXSTRING As String
    Public VCOMP As Boolean
    ''' <summary>
    ''' Size of PictureSite, read in Redimensionner; dividing it by 29 gives UNITE_H and UNITE_V.
    ''' </summary>
    Public LARGEUR_REF As Short
    Public HAUTEUR_REF As Short
    Public UNITE_H As Single
    Public UNITE_V As Single
    Public ORIGINE_LANCRECAP As String
    Public FrmRecap As Recap
    Public CHEMIN_BASE As String
    Public TABLEUR_IMP As String
    ''' <summary>
    ''' Passed to DrawDataGridView on every printed page.
    ''' </summary>
    Public TAILLE_POLICE As Integer
    ''' <summary>
    ''' Becomes True after the background controle_plane thread is started, so a second new record
    ''' does not start it again.
    ''' </summary>
    Public CTRL As Boolean

    ''' <summary>
    ''' ANSI shell call, used as a fallback when Process.Start cannot open a link.
    ''' </summary>
    Private Declare Function ShellExecute Lib "shell32.dll" Alias _
                 "ShellExecuteA" (ByVal hwnd As Integer, _
                  ByVal lpOperation As String,
                           ByVal lpFile As String,
                           ByVal lpParameters As String,
                         ByVal lpDirectory As String,
                      ByVal nShowCmd As Integer) As Integer


    ''' <summary>
    ''' Adds a state to the Etat table only if it is not already there, and returns True only when a
    ''' row was inserted; it returns False for an existing value or a failed insert. A null argument
    ''' is treated as an empty string, and the value is matched with LIKE, so it works as a pattern.
    ''' </summary>
    Public Function MettreAjourTableEtat(valeur As String) As Boolean

        Dim CNX As New OleDbConnection,
            CMD As New OleDbCommand,
            OleDbDataAdapter1 As New OleDbDataAdapter,
            ds As New DataSet,
            Etat As New DataTable("Etat"),
            v As String

        Try
            v = If(valeur, "")
            ds.Tables.Clear()
            ' The local DataSet and table are never filled; the lookup goes through the data
            ' reader below.
            ds.Tables.Add(Etat) 'ok

            ' définition de la connexion (adaptateur BdD) 
            Dim MyConnectionString As String = CNXSTRING

            CNX = New OleDbConnection(MyConnectionString)
            CNX.Open()

            CMD.Connection = CNX
            CMD.CommandText = "SELECT * FROM Etat where Etat like ?;"
            CMD.Parameters.Clear()
            CMD.Parameters.AddWithValue("@Etat", v)
            Dim MyRecset As OleDbDataReader = CMD.ExecuteReader()
            ' No row matched, so the value is new. The first connection is closed and a fresh one
            ' opened, because the reader is still open on the old one and would keep it busy for
            ' the insert.
            If Not MyRecset.HasRows Then

                CNX.Close()
                CNX = New OleDbConnection(MyConnectionString)
                CNX.Open()
                CMD.Connection = CNX

                CMD.CommandText = "INSERT INTO Etat (Etat) VALUES (?)"
                CMD.Parameters.Clear()
                CMD.Parameters.AddWithValue("@Etat", v)
                Try
                    ' The adapter only holds the INSERT command; ExecuteNonQuery runs it directly,
                    ' and no DataSet update takes place.
                    OleDbDataAdapter1.UpdateCommand = CMD
                    OleDbDataAdapter1.UpdateCommand.ExecuteNonQuery()
                Catch ex As Exception
                    MyRecset.Close()
                    CNX.Close() 'On libére la mémoire utilisée par la base
                    Return False
                End Try
                MyRecset.Close()
                CNX.Close()

                RECHARGER_ETAT = False
                Try
                    'mise à jour controle d'origine
                    Me.EtatTableAdapter.Fill(Me.MonnaieDBDataSet.Etat)
                    Me.EtatTableAdapter.Dispose()
                Catch ex As Exception
                End Try
                Return True
            Else
                MyRecset.Close()
                CNX.Close() 'On libére la mémoire utilisée par la base
                Return False
            End If

        Catch ex As Exception
            ' On any unexpected error the function reaches its end without a Return, so it yields
            ' Boolean's default value, False.
            CNX.Close()
        End Try
    End Function

    ''' <summary>
    ''' Same steps as MettreAjourTableEtat, applied to the Serie table: look up the value, insert it
    ''' only when it is absent, reload the Serie table, and return True only after an insert.
    ''' </summary>
    Public Function MettreAjourTableSerie(valeur As String) As Boolean

        Dim CNX As New OleDbConnection,
            CMD As New OleDbCommand,
            OleDbDataAdapter1 As New OleDbDataAdapter,
            ds As New DataSet,
            Serie As New DataTable("Serie"),
            v As String

        Try
            v = If(valeur, "")
            ds.Tables.Clear()
            ds.Tables.Add(Serie) 'ok

            ' définition de la connexion (adaptateur BdD) 
            Dim MyConnectionString As String = CNXSTRING

            CNX = New OleDbConnection(MyConnectionString)
            CNX.Open()

            CMD.Connection = CNX
            CMD.CommandText = "SELECT * FROM Serie where Serie like ?;"
            CMD.Parameters.Clear()
            CMD.Parameters.AddWithValue("@Serie", v)
            Dim MyRecset As OleDbDataReader = CMD.ExecuteReader()
            If Not MyRecset.HasRows Then

                CNX.Close()
                CNX = New OleDbConnection(MyConnectionString)
                CNX.Open()
                CMD.Connection = CNX

                CMD.CommandText = "INSERT INTO Serie (Serie) VALUES (?)"
                CMD.Parameters.Clear()
                CMD.Parameters.AddWithValue("@Serie", v)
                Try
                    OleDbDataAdapter1.UpdateCommand = CMD
                    OleDbDataAdapter1.UpdateCommand.ExecuteNonQuery()
                Catch ex As Exception
                    MyRecset.Close()
                    CNX.Close()

                    Return False
                End Try
                MyRecset.Close()
                CNX.Close() 'On libére la mémoire utilisée par la base

                RECHARGER_SERIE = False

                Try
                    'mise à jour controle d'origine
                    Me.SerieTableAdapter.Fill(Me.MonnaieDBDataSet.Serie)
                    Me.SerieTableAdapter.Dispose()
                Catch ex As Exception
                End Try
                Return True
            Else

                MyRecset.Close()
                CNX.Close() 'On libére la mémoire utilisée par la base
                Return False
            End If

        Catch ex As Exception
            CNX.Close()
        End Try
    End Function

    Private Sub MonnaieBindingNavigatorSaveItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MonnaieBindingNavigatorSaveItem.Click
        ' An empty grid means there is no record to save, so the user is told to create one with
        ' the + button first.
        If MonnaieDataGridView.RowCount = 0 Then MsgBox("Vous devez d'abord créer un enregistrement." + vbCrLf + "Pour cela utilisez le bouton + de la barre de menu.", MsgBoxStyle.Information) : Exit Sub
        Me.SaveEnregistrement()
    End Sub

    Private Sub EnregistrerToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EnregistrerToolStripMenuItem.Click
        SaveEnregistrement()
    End Sub
    Private Sub PaysToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Pays.ShowDialog()
    End Sub

    Private Sub RefreshToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub DeviseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Devises.ShowDialog()
        End Sub

    Private Sub BtOpenFlag_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        OpenFileDialog1.Filter = "Images (*.BMP;*.JPG;*.GIF;*.PNG;*.TIFF)|*.BMP;*.JPG;*.GIF;*.PNG;*.TIFF|All files (*.*)|*.*"
        If OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            ' The chosen file is loaded straight into the flag picture box.
            Me.DrapeauPicturebx.Image = System.Drawing.Image.FromFile(OpenFileDialog1.FileName)
        End If


    End Sub

    Private Sub BtAvers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtAvers.Click
        OpenFileDialog1.Filter = "Images (*.BMP;*.JPG;*.GIF;*.PNG;*.TIFF)|*.BMP;*.JPG;*.GIF;*.PNG;*.TIFF|All files (*.*)|*.*"
        If OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Try
                ' The file is read into memory and the image is built from a stream, so the image
                ' does not depend on the file staying open; a file that is not an image ends up in
                ' the catch.
                DonnerImage(System.Drawing.Image.FromStream(New IO.MemoryStream(IO.File.ReadAllBytes(OpenFileDialog1.FileName))))
            Catch ex As Exception
                MsgBox("Le fichier " & OpenFileDialog1.FileName & " n'est pas une image.", MsgBoxStyle.Exclamation, "Charger l'image")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Returns the size in bytes of DataDBNV.mdb in CHEMIN_BASE, or 0 if the file cannot be read
    ''' (for example, when it is missing).
    ''' </summary>
    Public Function FilesizeBdD() As Long
        Try
            Dim FullPathName As String = CHEMIN_BASE + "\DataDBNV.mdb"
            Dim infoFichier = New System.IO.FileInfo(FullPathName)

            Return infoFichier.Length

        Catch ex As Exception
            Return 0
        End Try
    End Function

    Private Sub MatièreToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub CouleurToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub NouveauToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NouveauToolStripMenuItem.Click

    End Sub

    Private Sub DateToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub IDTextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles IDTextBox.KeyPress
        ' Marking every key press as handled means the record number can never be typed over; the
        ' message points the user to the renumbering menu.
        e.Handled = True
        MsgBox("La renumérotation des fiches existantes se fait par le menu Fiche/Renuméroter la fiche.", vbInformation, "Ma Collection de Timbres")
    End Sub

    Private Sub Valeur_facialeTextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Valeur_facialeTextBox.KeyPress
    End Sub

    Private Sub AnnéeTextBox_Enter(sender As Object, e As EventArgs) Handles AnnéeTextBox.Enter
        ' The warning shows only when the total-count label reads 0 and the grid also has no rows.
        If Val(ToolStripNbTotal.Text) = 0 Then
            If Me.MonnaieDataGridView.RowCount < 1 Then
                MsgBox("Veuillez d'abord créer un enregistrement, par le menu Fiche/Nouvelle fiche")
            End If
        End If
    End Sub

    Private Sub AnnéeTextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles AnnéeTextBox.KeyPress
    End Sub

    Private Sub CbTriPays_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub CbTriDevises_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub BtReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub DBCompletToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub DBFiltréToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub


    Private Sub EffacerToutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim resultat As String
        resultat = MsgBox("Attention vous êtes sur le point de supprimer TOUTES les fiches de la collection, " + vbCrLf + "Etes-vous certain de vouloir supprimer toutes les fiches ?" + vbCrLf + "(Cette opération entraînera le redemarrage du logiciel)", vbYesNo, "Confirmation de suppression")
        If resultat = MsgBoxResult.Yes Then
            ' The template database overwrites DataDBNV.mdb in the application folder (the last
            ' argument allows the overwrite), and this removes every record. The application then
            ' exits so that it restarts on the fresh file.
            My.Computer.FileSystem.CopyFile(My.Application.Info.DirectoryPath + "\TemplateDataDBNV.mdb",
            My.Application.Info.DirectoryPath + "\DataDBNV.mdb", True)

            'On recharge la liste
            Me.MonnaieTableAdapter.FillByAll(Me.MonnaieDBDataSet.Monnaie)
            Me.MonnaieTableAdapter.Dispose()
            MsgBox("Les fiches ont été supprimées avec succès, le logiciel va se fermer," + vbCrLf + "Veuillez relancer l'application")
            Me.Close()
            Application.Exit()
        End If
    End Sub

    Private Sub TableauRécapitulatifToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TableauRécapitulatifToolStripMenuItem.Click
        ' ControlEvalTropdeFiches returning True stops the recap from opening at all.
        If ControlEvalTropdeFiches() Then Exit Sub

        ' The current record is saved first, so the recap includes what is in the form right now.
        SaveEnregistrement()


        ' Tells the recap form which path opened it.
        ORIGINE_LANCRECAP = "Menu_ligne"
        FrmRecap = Recap
        FrmRecap.Show()
        ' The recap form is shared; a minimized one is brought back maximized, and any other one
        ' is brought to the front.
        If FrmRecap.WindowState = FormWindowState.Minimized Then
            FrmRecap.WindowState = FormWindowState.Maximized
        Else
            FrmRecap.BringToFront()
        End If

        End Sub

    Private Sub MyPrintDocument_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles MyPrintDocument.PrintPage

        ' Print the grid and check whether it reached the end of the grid
        Dim HasMorePages As Boolean = MyDataGridViewPrinter.DrawDataGridView(e.Graphics, Me.TAILLE_POLICE)

        ' If the end of the grid is reached then there is no need for additional pages
        ' If the end of the grid is not reached then there is a need for at least one additional page
        If HasMorePages = True Then e.HasMorePages = True
    End Sub

    Private Function SetupThePrinting(paysage As Boolean) As Boolean
        ' The print title is read from the saved settings, and the current collection name is the
        ' fallback when none is stored.
        Dim bdnom As String = GetSetting("DataWh", "ListItem", "TIT", NOM_COLLEC_COURANTE)

        Dim MyPrintDialog As PrintDialog = New PrintDialog()
        MyPrintDialog.AllowCurrentPage = False
        MyPrintDialog.AllowPrintToFile = False
        MyPrintDialog.AllowSelection = False
        MyPrintDialog.AllowSomePages = False
        MyPrintDialog.PrintToFile = False
        MyPrintDialog.ShowHelp = False
        MyPrintDialog.ShowNetwork = False

        ' The orientation is set before the dialog opens, so the dialog shows the caller's choice
        ' and the user can still change it.
        MyPrintDialog.PrinterSettings.DefaultPageSettings.Landscape = paysage

        ' Cancelling leaves MyDataGridViewPrinter as it was and returns False, so the caller
        ' should not start printing.
        If (Not MyPrintDialog.ShowDialog() = DialogResult.OK) Then
            Return False
        End If

        MyPrintDocument.DocumentName = bdnom

        MyPrintDocument.PrinterSettings = MyPrintDialog.PrinterSettings
        MyPrintDocument.DefaultPageSettings = MyPrintDialog.PrinterSettings.DefaultPageSettings
        ' Margins are in hundredths of an inch, so each side gets 0.4 inch.
        MyPrintDocument.DefaultPageSettings.Margins = New Printing.Margins(40, 40, 40, 40)

        ' Create an instance of the DataGridViewPrinter class
        ' Pass to it the DataGridView object, the PrintDocument object, whether rows and/or columns
        ' are to be repeated on every printed page, and the page header and footer.
        MyDataGridViewPrinter = New DataGridViewPrinter(MonnaieDataGridView, MyPrintDocument, True, True, bdnom, New Font("Tahoma", 18, FontStyle.Bold, GraphicsUnit.Point), Color.Black, True)
        Return True
    End Function

    Private Sub PrintPreviewToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub
    Private Sub PrintToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub SQLQueryToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SQLQueryToolStripMenuItem.Click
        ' The backup dialog always opens on its first tab.
        Sauvegarde.TabControl1.SelectTab(0)
        Sauvegarde.ShowDialog()
    End Sub

    Private Sub QuitterToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub SurLeNetToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub BindingNavigatorAddNewItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BindingNavigatorAddNewItem.Click
        NouvelEnregistrement()
    End Sub

    ''' <summary>
    ''' Opens a link in three steps: Process.Start, then ShellExecute, and finally, if both throw,
    ''' the link is copied to the clipboard and the user is told how to paste it into a browser.
    ''' </summary>
    Friend Sub LancerPageWeb(lien As String)
        Try
            Process.Start(lien)
        Catch ex2 As Exception
            Try
                Dim i As String
                i = ShellExecute(0&, "Open", lien, "", "", 1) 'Long
            Catch ex3 As Exception
                Clipboard.SetText(lien)
                MsgBox("Pour accéder à la page de commande :" + vbCrLf +
                         "- ouvrez votre navigateur Internet," + vbCrLf +
                         "- cliquez dans la barre d'adresse (en haut)," + vbCrLf +
                         "- appuyez simultanément sur les touches [Ctrl] et [V] pour coller l'adresse," + vbCrLf +
                       "- et validez par la touche ENTREE.")
            End Try
        End Try
    End Sub

    ''' <summary>
    ''' Same as LancerPageWeb but with only two steps; if ShellExecute also throws, the exception is
    ''' not caught here.
    ''' </summary>
    Sub LancerURL(lien As String)
        Try
            Process.Start(lien)
        Catch ex As Exception
            Dim i As String
            i = ShellExecute(0&, "Open", lien, "", "", 1) 'Long

        End Try
    End Sub


    Private Sub InitChampsABlanc()

        MatièreComboBox.Text = ""
        ' Setting a space before the empty string makes sure Text really changes, so change events
        ' and bindings react even when the box was already empty.
        TextBoxParticularite.Text = " " : TextBoxParticularite.Text = ""

        PaysComboBox.Text = ""

        AnnéeTextBox.Text = " " : AnnéeTextBox.Text = ""
        txtboxNbTirages.Text = " " : txtboxNbTirages.Text = ""
        ComboBoxCategorie.Text = ""
        ComboSerie.Text = ""
        CheckBoxPercee.Checked = False
        CheckBoxPossession.Checked = False
    End Sub

    ''' <summary>
    ''' Adds a blank record to the current collection after the licence caps are checked. The record
    ''' number is the collection's highest sequence plus one; for example, MaxSeq 41 stores 42 in
    ''' the sequence table and shows 42 in IDTextBox. An empty sequence result creates the sequence
    ''' row, and Val("") then gives 0, so the first record gets 1.
    ''' </summary>
    Public Sub NouvelEnregistrement()
        Dim NbEnregistrementsTotal As Integer
        Dim NbEnregistrementsCourant As Integer

        ' If reading the counts fails, it is tried once more; after a second failure both counts
        ' are 0, which lets the record through the caps below.
        Try
            NbEnregistrementsTotal = Me.MonnaieTableAdapter.CountDeMonnaie
            NbEnregistrementsCourant = Me.MonnaieDataGridView.RowCount

        Catch
            Try
                NbEnregistrementsTotal = Me.MonnaieTableAdapter.CountDeMonnaie
                NbEnregistrementsCourant = Me.MonnaieDataGridView.RowCount

            Catch ex2 As Exception
                NbEnregistrementsTotal = 0
                NbEnregistrementsCourant = 0
            End Try

        End Try

        ' Either the category combo's tag "0" or status 1 turns on the 60-record cap; either count
        ' can trip it. For example, 61 stored records stop the add even if the grid shows fewer.
        If ComboBoxCategorie.Tag = "0" Or STATUTLICENCE = 1 Then
            'Machine freemium non enregistrée
            If NbEnregistrementsTotal > 60 Or NbEnregistrementsCourant > 60 Then
                Dim resultat As String
                resultat = MsgBox(PrintSc("tXlma w\ekbko ['éiYeqbk\gg atk _afeué\ Xf gknYe] ]a g`V`^o.") + vbCrLf +
                                    PrintSc("Gbmk aocXn^n d\gl^ hjd\lZpjfa, nhqt [Xn^v bZ[]mas cT n^nt`bf \kng_èl^ (jpdUj^ `f ]\[aat `_dbijké).") + vbCrLf +
                                    PrintSc("uéfakaA mbml ]d_Xl^n mX i]kojfa [hiqcèg] ?"), MsgBoxStyle.YesNo, PrintSc("MXjlepe W'énZhvXgahj"))
                If resultat = MsgBoxResult.Yes Then
                    'acces page de commande en ligne
                    Commander.ShowDialog()
                End If
                ' Whatever the answer, adding stops here once the demo offer has been shown.
                Proposition_Suppression_CollecDemo()
                Exit Sub
            End If
        End If

        If STATUTLICENCE = 3 Then
            ' With status 3, a record above 109 is refused only when both vval returns False and
            ' VCOMP is False.
            If NbEnregistrementsTotal > 109 Or NbEnregistrementsCourant > 109 Then
                If vval() = False Then
                    If Me.VCOMP = False Then
                        Showmsgpi()
                        Exit Sub
                    End If
                End If
            End If
        End If

        ' Passes the stored total, counted before this record is added.
        EnvoieNbenr(500, NbEnregistrementsTotal)

        ' The grid is sorted by number before the new row is added, so the row lands in numeric
        ' order.
        Me.MonnaieDataGridView.Sort(Me.Num, System.ComponentModel.ListSortDirection.Ascending)
        Me.MonnaieBindingSource.AddNew()

        Dim n As String = ""
        Dim Num As Integer
        Try
            ' Any failure reading the sequence is retried once; if it fails again, numbering
            ' starts from 0.
            n = SequenceTableAdapter.MaxSeq(NOM_COLLEC_COURANTE).ToString
            If n = "" Then
                Try
                    SequenceTableAdapter.CreerNewCollection(0, NOM_COLLEC_COURANTE, "")
                Catch
                End Try
            End If
        Catch ex As Exception
            Try
                n = SequenceTableAdapter.MaxSeq(NOM_COLLEC_COURANTE).ToString
            Catch ex2 As Exception
                n = "0"
            End Try
        End Try

        Num = Val(n)
        Try
            ' The sequence is moved forward before the record is saved, so the same number is not
            ' given out twice in one collection.
            SequenceTableAdapter.MettreAJourSequence(Num + 1, NOM_COLLEC_COURANTE)
        Catch
            Try
                SequenceTableAdapter.MettreAJourSequence(Num + 1, NOM_COLLEC_COURANTE)
            Catch ex2 As Exception
            End Try
        End Try

        IDTextBox.Text = Num + 1

        ' The fields are cleared after the number is set, and the defaults below are filled in
        ' after the clearing.
        Me.InitChampsABlanc()

        TextBoxCollecCourante.Text = NOM_COLLEC_COURANTE
        QuantitéTextBox.Text = NB_NEUF_DEFAUT
        QuantitéNCTextBox.Text = NB_NEUF_CHAR_DEFAUT
        QuantitéOTextBox.Text = NB_OBLITERE_DEFAUT
        CheckBoxPercee.CheckState = CheckState.Unchecked
        'paramètres par défaut

        If Me.PAYS_DEFAUT <> "None" Then Me.PaysComboBox.Text = Me.PAYS_DEFAUT
        If Me.DEVISE_DEFAUT <> "None" Then Me.DevisesComboBox.Text = Me.DEVISE_DEFAUT
        If Me.CATEGORIE_DEFAUT <> "None" Then Me.ComboBoxCategorie.Text = Me.CATEGORIE_DEFAUT
        If Me.ETAT_DEFAUT <> "None" Then Me.ComboBoxEtat.Text = Me.ETAT_DEFAUT
        If Me.DATE_DEFAUT = "O" Then
            Try
                ' The text box gets the full date and time; the picker gets the same day, so its
                ' change handler leaves that text alone.
                Me.TxtBoxDateAcq.Text = System.DateTime.Now
                Me.DateTimePicker1.Text = System.DateTime.Now.Date
            Catch
            End Try
        End If

        Me.AnnéeTextBox.Focus()
        Try
            ' Starts controle_plane on a background thread at most once per form, and only when
            ' the status is 3 and VCOMP is False; any error here is ignored.
            If CTRL = False And STATUTLICENCE = 3 And VCOMP = False Then
                Dim t As New System.Threading.Thread(AddressOf controle_plane)
                t.Start()
                Me.CTRL = True
            End If
        Catch
        End Try

    End Sub
    ''' <summary>
    ''' Calls EnvoyerPHP1 with the count only when the count is a positive exact multiple of nbtest.
    ''' With nbtest 500, a count of 1000 gives Round(2) = 2 and the call runs; a count of 750 gives
    ''' Round(1.5) = 2, not 1.5, so it does not. Any error is ignored.
    ''' </summary>
    Public Sub EnvoieNbenr(nbtest As Integer, NbEnregistrementsCourant As Integer)
        Try
            If NbEnregistrementsCourant > 0 Then
                If Math.Round(NbEnregistrementsCourant / nbtest) = NbEnregistrementsCourant / nbtest Then
                    EnvoyerPHP1("nb", NbEnregistrementsCourant.ToString)
                End If
            End If
        Catch


        End Try
    End Sub

    Private Sub PaysBindingSource2_CurrentChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PaysBindingSource2.CurrentChanged
    End Sub

    Private Sub BindingNavigatorCountItem_Click(sender As Object, e As EventArgs) Handles BindingNavigatorCountItem.Click
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
    End Sub

    Private Sub MonnaieBindingNavigator_RefreshItems(sender As Object, e As EventArgs) Handles MonnaieBindingNavigator.RefreshItems
    End Sub

    ' The record takes the typed fields before a navigator button moves to another one.
    Private Sub MonnaieBindingNavigator_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles MonnaieBindingNavigator.ItemClicked
        Validate()
    End Sub

    ' The date picked in the calendar goes into Date Acquisition (a new record's date and time
    ' stay when the picker is given the same day).
    Private Sub DateTimePicker1_ValueChanged(sender As Object, e As EventArgs) Handles DateTimePicker1.ValueChanged
        If Not IsDate(TxtBoxDateAcq.Text) OrElse CDate(TxtBoxDateAcq.Text).Date <> DateTimePicker1.Value.Date Then
            TxtBoxDateAcq.Text = DateTimePicker1.Value.Date
        End If
    End Sub
    Private Sub ImprimerToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImprimerToolStripMenuItem.Click
        ' Tells the print options dialog to print directly rather than show a preview.
        TABLEUR_IMP = "Impression"
        Options_Impression.ShowDialog()
    End Sub

    Private Sub AperçuAvantImpressionToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AperçuAvantImpressionToolStripMenuItem.Click
        TABLEUR_IMP = "Aperçu"
        Options_Impression.ShowDialog()
    End Sub

    Private Sub MonnaieDataGridView_CellBeginEdit(sender As Object, e As DataGridViewCellCancelEventArgs) Handles MonnaieDataGridView.CellBeginEdit
    End Sub

    Private Sub MonnaieDataGridView_RowLeave(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles MonnaieDataGridView.RowLeave

        ' A row that is left is saved unless an add or delete has set FLAG_SUP_ADD.
        If FLAG_SUP_ADD = False Then
            SaveEnregistrement()
        End If
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        ' The open record is saved before the country dialog opens.
        SaveEnregistrement() 'enregistrement de la page en cours
        Pays.ShowDialog()
    End Sub

    Private Sub Accueil_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        Redimensionner()
    End Sub

    Public Sub Redimensionner()
        LARGEUR_REF = Me.PictureSite.Width
        HAUTEUR_REF = Me.PictureSite.Height
        ' The layout unit is 1/29 of the reference picture size; for example, a 580-pixel-wide
        ' PictureSite gives UNITE_H = 20, so the grid stops 300 pixels before the form's right
        ' edge.
        Me.UNITE_H = Me.LARGEUR_REF / 29
        Me.UNITE_V = Me.HAUTEUR_REF / 29

        ' The grid fills the form down to a margin of 2.7 status-strip heights; a 22-pixel strip
        ' leaves 59.4 pixels below it.
        Me.MonnaieDataGridView.Height = Me.Height - Me.MonnaieDataGridView.Top - Me.StatusStrip1.Height * 2.7
        Me.MonnaieDataGridView.Width = Me.Width - Me.MonnaieDataGridView.Left - 15 * UNITE_H
        Me.PositionNomCollection()

    End Sub
    ''' <summary>
    ''' Centers the collection-name box between ToolStripButton1 and ToolStripButton6, and places
    ''' the show-all label and the search box to match. Only the second placement below is kept.
    ''' </summary>
    Private Sub PositionNomCollection()

        Dim X1 = Me.ToolStripButton1.Bounds.Left + Me.ToolStripButton1.Width
        Dim X2 = Me.ToolStripButton6.Bounds.Left
        Dim LargeurNom = Me.TextBoxCollecCourante.Width
        Me.TextBoxCollecCourante.Left = X1 + (X2 - X1 - LargeurNom) / 2 + 3
        Me.LabelAfficherTout.Left = Me.TextBoxCollecCourante.Left + (Me.TextBoxCollecCourante.Width - Me.LabelAfficherTout.Width) / 2

        ' A box wider than 91% of the gap is moved off-screen to -600. Otherwise, with X1 = 200,
        ' X2 = 700 and a width of 300, Left = 200 + (500 - 300/1.09)/2, which is about 312.
        If LargeurNom > 0.91 * (X2 - X1) Then
            Me.TextBoxCollecCourante.Left = -600
        Else
            Me.TextBoxCollecCourante.Left = X1 + (X2 - X1 - LargeurNom / 1.09) / 2 + 0
        End If
        Me.LabelAfficherTout.Left = Me.TextBoxCollecCourante.Left + (Me.TextBoxCollecCourante.Width - Me.LabelAfficherTout.Width) / 2

        ' The search box sits on the collection-name box, 2 pixels higher and 2 pixels wider, with
        ' its icon just to the left.
        Me.TextBoxSearch.Top = TextBoxCollecCourante.Top - 2
        Me.PictureBoxSearch.Top = TextBoxSearch.Top

        Me.PictureBoxSearch.Left = TextBoxCollecCourante.Left - PictureBoxSearch.Width + 0
        Me.TextBoxSearch.Left = TextBoxCollecCourante.Left
        Me.TextBoxSearch.Width = TextBoxCollecCourante.Width + 2


    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        With Me.MonnaieDataGridView
            ' Swaps the on-screen order of the second and third grid columns; their data and
            ' indexes stay the same.
            .Columns(1).DisplayIndex = 2
            .Columns(2).DisplayIndex = 1
        End With
    End Sub


End Class
