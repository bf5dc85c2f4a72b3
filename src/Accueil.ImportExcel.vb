' Imports the first worksheet of an Excel file into the current collection by automating Excel.
' The user picks a file, the method locates a header row in row 1 or 2 by matching header text
' against keywords or configured labels, and finds where the data ends. It then reads each data
' row into local variables, adds unknown lookup values to their tables through one shared OleDb
' connection, and inserts the row through the table adapter. The thread culture is en-US for the
' whole import and is set back to fr-FR on each early return and at the end. Afterwards only the
' combo lists whose tables received new entries are refreshed, and the grid is reloaded.
Imports System.IO
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports System.Text
Imports Microsoft.Office.Interop
Imports System.Threading
Imports System.Globalization


Partial Public Class Accueil
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the whole import in one pass on the UI thread. It relies on CNXSTRING to open the
    ''' lookup connection, on NOM_COLLEC_COURANTE to number and tag the new records, and on the
    ''' form's controls for maximum field lengths. Each early exit quits Excel where it was started,
    ''' restores the culture and closes the connection before returning.
    ''' </summary>
    Private Sub ImporterListeDepuisExcel()
        ' Each Col* variable holds the 1-based spreadsheet column where that field's header was
        ' found, or 0 when no header matched. Every cell read further down is guarded by a "> 0"
        ' test, so a missing column simply leaves its field at the default value.
        Dim ColDesignation As Integer
        Dim ColPays As Integer
        Dim ColStatut As Integer
        Dim ColTheme As Integer
        Dim ColQualite As Integer
        Dim ColCommentaire As Integer
        Dim ColReference As Integer
        Dim ColValeurFaciale As Integer
        Dim ColEpoque As Integer
        Dim ColCouleur As Integer
        Dim ColAlbum As Integer
        Dim ColDate As Integer
        Dim ColPoid As Integer
        Dim ColAnnee As Integer
        Dim ColLien As Integer
        Dim ColSerie As Integer
        Dim ColGraveur As Integer
        Dim ColModeImp As Integer
        Dim ColDouble As Integer
        Dim ColPossession As Integer
        Dim ColCoteNeuf As Integer
        Dim ColCoteNeufC As Integer
        Dim ColCoteObli As Integer
        Dim ColPrixNeuf As Integer
        Dim ColPrixNeufC As Integer
        Dim ColPrixObli As Integer
        Dim ColQteNeuf As Integer
        Dim ColQteNeufC As Integer
        Dim ColQteObli As Integer
        Dim ColPage As Integer
        Dim ColRangee As Integer
        Dim ColPosition As Integer
        ' Ligne is the header row number minus one, so data row n of the sheet is read at
        ' NbrLigneOk + Ligne. If no header row is accepted it stays 0, which treats row 1 as the
        ' header.
        Dim Ligne As Integer

        ' These hold the values of the row being imported. They are declared once outside the row
        ' loop, so a field whose column was not found keeps its initial value for every row.
        Dim VarPays As String = ""
        Dim VarCategorie As String = ""
        Dim VarMatiere As String = ""
        Dim VarDefaut As String = ""
        Dim VarEtat As String = ""
        Dim VarParticularite As String = ""
        Dim VarNotes As String = ""
        Dim VarDate As String = ""
        Dim VarAnnee As String = ""
        Dim VarLien As String = ""
        Dim VarReference As String = ""
        Dim VarValeurFaciale As String = ""
        Dim VarAlbum As String = ""
        Dim VarCouleur As String = ""
        Dim VarPoid As String = ""
        Dim VarGraveur As String = ""
        Dim VarDevises As String = ""
        Dim VarSerie As String = ""
        Dim VarCoteNeuf As String = ""
        Dim VarCoteNeufC As String = ""
        Dim VarCoteObli As String = ""
        Dim VarPrixNeuf As String = ""
        Dim VarPrixNeufC As String = ""
        Dim VarPrixObli As String = ""
        ' Possession and Double start at "0" rather than "" because they are passed through CInt
        ' at insert time, and CInt needs a number even when the column is absent.
        Dim VarPossession As String = "0"
        Dim VarDouble As String = "0"
        ' Quantities are integers from the start; when no quantity column exists the inserts
        ' receive 0.
        Dim VarQteNeuf As Integer = 0
        Dim VarQteNeufC As Integer = 0
        Dim VarQteObli As Integer = 0
        Dim VarPage As String = ""
        Dim VarRangee As String = ""
        Dim VarPosition As String = ""

        ' total holds the record count used by the limit checks, and aInserer holds the number
        ' given to the record being inserted.
        Dim total As Integer
        Dim aInserer As Integer
        Dim val10 As String
        Dim val11 As String
        Dim val12 As String
        Dim val13 As String
        ' Counts rows whose insert threw, so the final success message reports only the rows that
        ' went through.
        Dim erreurinsert As Integer = 0
        Dim NomCatego As String = ""
        ' NbrLigneOk is a row counter relative to the header: 2 is the first data row, which
        ' matches how row 2 follows the header when Ligne is 0.
        Dim NbrLigneOk As Integer = 2
        Dim col As Integer
        ' Holds the lowercased, trimmed text of the header cell being classified.
        Dim ValeurCellActive As String

        'ajout des tests de duplication
        Dim newPays As Boolean = False
        ' Each flag turns true the first time a value is added to its lookup table, and at the end
        ' it selects which combo list gets reloaded.
        Dim newCategorie As Boolean = False
        Dim newDefaut As Boolean = False
        Dim newMatiere As Boolean = False
        Dim newCouleur As Boolean = False
        Dim newSerie As Boolean = False
        Dim newDevises As Boolean = False

        ' The single reader is reused for every lookup query and is closed before the same command
        ' runs the matching INSERT.
        Dim MyReader As OleDb.OleDbDataReader
        Dim CNXPAYS As OleDb.OleDbConnection
        ' The connection is opened before the file dialog and stays open for the whole import,
        ' including when the dialog is cancelled; it is closed on every early return and at the
        ' end.
        CNXPAYS = New OleDb.OleDbConnection()
        CNXPAYS.ConnectionString = CNXSTRING

        Dim MaCommand As OleDb.OleDbCommand
        ' One command object serves all seven lookup tables; its text and parameters are replaced
        ' before each use.
        MaCommand = New OleDb.OleDbCommand()

        CNXPAYS.Open()

        ' While the culture is en-US, the conversion of cell values to text and Convert.ToDateTime
        ' both follow it, so dates and decimals read from the sheet are formatted and parsed the
        ' same way.
        Thread.CurrentThread.CurrentCulture = CultureInfo.CreateSpecificCulture("en-US")

        Dim CheminDefaut As String
        Dim DerniereSauvegarde As String

        CheminDefaut = System.Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)

        ' The dialog opens in the folder stored under DataWh/ListItem/CHFE in the VB application
        ' settings. It falls back to My Documents the first time.
        DerniereSauvegarde = GetSetting("DataWh", "ListItem", "CHFE", CheminDefaut)


        OpenFileDialog1.Title = "Importer depuis un fichier Excel"
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.InitialDirectory = DerniereSauvegarde
        OpenFileDialog1.Filter = "Fichier Excel (*.XLS;*.XLSX)|*.XLS;*.XLSX|All files (*.*)|*.*"

        ' Cancelling skips everything and falls through to the culture restore and connection
        ' close at the end.
        If (OpenFileDialog1.ShowDialog() = DialogResult.OK) Then

            ' Lets the closed dialog repaint away before the wait cursor appears.
            Application.DoEvents()
            Cursor.Current = Cursors.WaitCursor
            Dim FichierSource As String = OpenFileDialog1.FileName
            ' Remembers the chosen file's folder so the next import starts there.
            SaveSetting("DataWh", "ListItem", "CHFE", Path.GetDirectoryName(OpenFileDialog1.FileName))

            Dim XlApp As Excel.Application
            Dim info As System.IO.FileInfo
            Dim size As Integer
            Dim XlClasseur As Excel.Workbook
            Dim XlFeuille As Excel.Worksheet
            Dim total1 As Integer
            Dim NbColLigne1 As Integer
            Dim NbColLigne2 As Integer
            Dim controlecol As Integer
            Dim d As Integer

            ' Excel is created a second time if the first attempt throws. Only when both attempts
            ' fail does the user see the repair instructions and the method return.
            Try
                XlApp = New Excel.Application()
            Catch ex As Exception
                Try
                    XlApp = New Excel.Application()
                Catch ex2 As Exception

                    MsgBox("Vérifiez si Excel est installé sur votre PC." + vbCrLf + vbCrLf + "Si oui, il est probablement nécessaire de réparer votre suite Office" + vbCrLf + "par le panneau de configuration de Windows, rubrique 'Programmes et fonctionnalités' :" + vbCrLf + "-Cliquez sur le nom 'Microsoft Office', puis sur 'Modifier'." + vbCrLf + "-Cliquez sur l'option 'Réparer', puis sur 'Continuer'.", MsgBoxStyle.Information, "Excel ne répond pas")
                    Thread.CurrentThread.CurrentCulture = CultureInfo.CreateSpecificCulture("fr-FR")
                    CNXPAYS.Close()

                    Exit Sub
                End Try

            End Try


            ' Files over 900000 bytes only trigger an informational warning; the import continues
            ' either way.
            info = New System.IO.FileInfo(FichierSource)
            size = CInt(info.Length)
            If size > 900000 Then
                MsgBox("Le fichier est volumineux." + vbCrLf + "L'opération peut prendre plusieurs minutes" + vbCrLf + "Merci de patienter pendant le traitement", MsgBoxStyle.Information, "Information")
            End If
            Try
                ' If Excel cannot open the file, the running Excel instance is quit before
                ' returning so it is not left in the background.
                XlClasseur = XlApp.Workbooks.Open(FichierSource)
            Catch ex As Exception
                MsgBox("format de fichier non valide (Un fichier excel au format XLS requis) ou Excel incorrectement installé (module manquant).")
                Thread.CurrentThread.CurrentCulture = CultureInfo.CreateSpecificCulture("fr-FR")
                XlApp.Quit()
                CNXPAYS.Close()

                Exit Sub
            End Try
            ' Only the first worksheet is read, and Excel stays hidden throughout.
            XlFeuille = XlClasseur.Worksheets(1)
            XlApp.Visible = False
            ' Called after the file is open and before any existing record is counted or changed.
            SaveEnregistrement()

            'comptage du nombre de fiches existantes
            Try
                ' total1 is the number of records already in the current collection, and new
                ' records are numbered after it. If the query throws, numbering starts from 0.
                total1 = MonnaieTableAdapter.ScalarQuery(NOM_COLLEC_COURANTE)
            Catch ex As Exception
                total1 = 0
            End Try

            'controle du nombre de colonnes
            controlecol = 0
            ' Counts the non-empty cells among columns A to E in rows 1 and 2. The header test
            ' uses these counts to tell a lone title cell in row 1 from a real header row.
            NbColLigne1 = 0
            NbColLigne2 = 0
            While controlecol < 5
                controlecol = controlecol + 1
                If Trim(XlFeuille.Cells(1, controlecol).value) <> "" Then NbColLigne1 = NbColLigne1 + 1
                If Trim(XlFeuille.Cells(2, controlecol).value) <> "" Then NbColLigne2 = NbColLigne2 + 1

            End While


            'detection d'une ligne d'entete
            d = 1
            ' Tries row 1, then row 2, as the header row. Example: a sheet with only a title in A1
            ' and headers in row 2 gives NbColLigne1 = 1 and NbColLigne2 > 1. Row 1 is then
            ' rejected, row 2 is accepted, Ligne becomes 1 and the first data row read is 2 + 1 =
            ' 3.
            Do
                col = 1
                Do
                    ' Empty cells are skipped, so gaps between headers are allowed. The row scan
                    ' ends once the column reaches 80, so only columns 1 to 79 can ever be
                    ' classified.
                    ValeurCellActive = LCase(Trim(XlFeuille.Cells(d, col).value))

                    While ValeurCellActive = "" And col < 80
                        col = col + 1

                        ValeurCellActive = LCase(Trim(XlFeuille.Cells(d, col).value))
                    End While

                    If Not (col < 80) Then Exit Do

                    ' Each header goes to the first field in this chain whose test it passes; GoTo
                    ' suiv stops further tests. For the configurable fields, the label set in
                    ' LIBELLE_* is used when it is not empty, otherwise a built-in keyword.
                    ' Matching is a lowercase substring test, so "date du statut" becomes
                    ' ColStatut because Statut is checked before Date.
                    If LIBELLE_STATUT = "" Then
                        If ValeurCellActive.Contains("statu") = True Then
                            ColStatut = col
                            GoTo suiv
                        End If
                    Else
                        If ValeurCellActive.Contains(LCase(LIBELLE_STATUT)) = True Then
                            ColStatut = col
                            GoTo suiv
                        End If
                    End If

                    ' With no configured label, any header containing "poste" becomes the Epoque
                    ' column.
                    If LIBELLE_EPOQUE = "" Then
                        If ValeurCellActive.Contains("poste") = True Then
                            ColEpoque = col
                            GoTo suiv
                        End If
                    Else
                        If ValeurCellActive.Contains(LCase(LIBELLE_EPOQUE)) = True Then
                            ColEpoque = col
                            GoTo suiv
                        End If
                    End If

                    ' Any header containing "date" lands here unless an earlier test already
                    ' claimed it, so later date-like headers must not rely on their own keyword.
                    If LIBELLE_DATEACQUISITION = "" Then
                        If ValeurCellActive.Contains("date") = True Then
                            ColDate = col
                            GoTo suiv
                        End If
                    Else
                        If ValeurCellActive.Contains(LCase(LIBELLE_DATEACQUISITION)) = True Then
                            ColDate = col
                            GoTo suiv
                        End If
                    End If

                    ' Both the unaccented and the accented spelling are accepted for the default
                    ' keyword.
                    If LIBELLE_DESIGNATION = "" Then
                        If ValeurCellActive.Contains("designation") Or ValeurCellActive.Contains("désignation") = True Then
                            ColDesignation = col
                            GoTo suiv
                        End If
                    Else
                        If ValeurCellActive.Contains(LCase(LIBELLE_DESIGNATION)) = True Then
                            ColDesignation = col
                            GoTo suiv
                        End If
                    End If

                    If LIBELLE_QUALITE = "" Then
                        If ValeurCellActive.Contains("qualité") = True Then
                            ColQualite = col
                            GoTo suiv
                        End If
                    Else
                        If ValeurCellActive.Contains(LCase(LIBELLE_QUALITE)) = True Then
                            ColQualite = col
                            GoTo suiv
                        End If
                    End If

                    If LIBELLE_THEME = "" Then
                        If ValeurCellActive.Contains("theme") Or ValeurCellActive.Contains("thème") = True Then
                            ColTheme = col
                            GoTo suiv
                        End If
                    Else
                        If ValeurCellActive.Contains(LCase(LIBELLE_THEME)) = True Then
                            ColTheme = col
                            GoTo suiv
                        End If
                    End If

                    ' The default keyword for the Graveur field is "auteur", not the field's own
                    ' name.
                    If LIBELLE_GRAVEUR = "" Then
                        If ValeurCellActive.Contains("auteur") = True Then
                            ColGraveur = col
                            GoTo suiv
                        End If
                    Else
                        If ValeurCellActive.Contains(LCase(LIBELLE_GRAVEUR)) = True Then
                            ColGraveur = col
                            GoTo suiv
                        End If
                    End If

                    ' The default keyword for the Poid field is "dentelure".
                    If LIBELLE_POID = "" Then
                        If ValeurCellActive.Contains("dentelure") = True Then
                            ColPoid = col
                            GoTo suiv
                        End If
                    Else
                        If ValeurCellActive.Contains(LCase(LIBELLE_POID)) = True Then
                            ColPoid = col
                            GoTo suiv
                        End If
                    End If

                    ' From here on the keywords are fixed and cannot be changed through LIBELLE_*
                    ' settings.
                    If ValeurCellActive.Contains("lien") = True Then
                        ColLien = col
                        GoTo suiv
                    End If

                    If ValeurCellActive.Contains("pays") Then
                        ColPays = col
                        GoTo suiv
                    End If

                    ' Because "comment" is also accepted, any header containing that word becomes
                    ' the comment column.
                    If ValeurCellActive.Contains("commentaire") Or ValeurCellActive.Contains("comment") Then
                        ColCommentaire = col
                        GoTo suiv
                    End If
                    ' Several spellings and abbreviations map to the reference column; "ref."
                    ' needs the dot, so a bare "ref" header does not match.
                    If ValeurCellActive.Contains("reference") Or ValeurCellActive.Contains("réference") Or ValeurCellActive.Contains("ref.") Or ValeurCellActive.Contains("yvert") Or ValeurCellActive.Contains("y&t") Then
                        ColReference = col
                        GoTo suiv
                    End If
                    If ValeurCellActive.Contains("valeur") Or ValeurCellActive.Contains("faciale") Then
                        ColValeurFaciale = col
                        GoTo suiv
                    End If
                    If ValeurCellActive.Contains("couleur") Then
                        ColCouleur = col
                        GoTo suiv
                    End If
                    If ValeurCellActive.Contains("album") Then
                        ColAlbum = col
                        GoTo suiv
                    End If
                    If ValeurCellActive.Contains("annee") Or ValeurCellActive.Contains("année") Then
                        ColAnnee = col
                        GoTo suiv
                    End If
                    If ValeurCellActive.Contains("serie") Or ValeurCellActive.Contains("série") Then
                        ColSerie = col
                        GoTo suiv
                    End If
                    ' "mode" alone is enough, so any header containing "mode" that reached this
                    ' point becomes the print-mode column.
                    If ValeurCellActive.Contains("impression") Or ValeurCellActive.Contains("mode") Then
                        ColModeImp = col
                        GoTo suiv
                    End If
                    ' "cote neuf c..." also contains "cote neuf", so the exclusion is what sends
                    ' that header to the next test instead of this one.
                    If ValeurCellActive.Contains("cote neuf") And Not ValeurCellActive.Contains("neuf c") Then
                        ColCoteNeuf = col
                        GoTo suiv
                    End If
                    If ValeurCellActive.Contains("cote neuf c") Then
                        ColCoteNeufC = col
                        GoTo suiv
                    End If
                    If ValeurCellActive.Contains("cote obli") Then
                        ColCoteObli = col
                        GoTo suiv
                    End If
                    ' Example: "prix neuf" is caught here, while "prix neuf c." fails the
                    ' exclusion and is caught by the next test.
                    If ValeurCellActive.Contains("prix") And ValeurCellActive.Contains("neuf") And Not ValeurCellActive.Contains("neuf c") Then
                        ColPrixNeuf = col
                        GoTo suiv
                    End If
                    If ValeurCellActive.Contains("prix") And ValeurCellActive.Contains("neuf c") Then
                        ColPrixNeufC = col
                        GoTo suiv
                    End If
                    If ValeurCellActive.Contains("prix ob") Then
                        ColPrixObli = col
                        GoTo suiv
                    End If
                    ' Example: "qté neuf" matches "qt" and "neuf" and lands here. "quantité neuf
                    ' c." goes to ColQteNeufC, and "qté obli." fails both neuf tests and reaches
                    ' the "ob" test below.
                    If (ValeurCellActive.Contains("qt") Or ValeurCellActive.Contains("quant")) And ValeurCellActive.Contains("neuf") And Not ValeurCellActive.Contains("neuf c") Then
                        ColQteNeuf = col
                        GoTo suiv
                    End If
                    If (ValeurCellActive.Contains("qt") Or ValeurCellActive.Contains("quant")) And ValeurCellActive.Contains("neuf c") Then
                        ColQteNeufC = col
                        GoTo suiv
                    End If
                    If (ValeurCellActive.Contains("qt") Or ValeurCellActive.Contains("quant")) And ValeurCellActive.Contains("ob") Then
                        ColQteObli = col
                        GoTo suiv
                    End If
                    If ValeurCellActive.Contains("page") Then
                        ColPage = col
                        GoTo suiv
                    End If
                    If ValeurCellActive.Contains("rangée") Or ValeurCellActive.Contains("rangee") Then
                        ColRangee = col
                        GoTo suiv
                    End If
                    If ValeurCellActive.Contains("position") Then
                        ColPosition = col
                        GoTo suiv
                    End If
                    If ValeurCellActive.Contains("double") Then
                        ColDouble = col
                        GoTo suiv
                    End If
                    If ValeurCellActive.Contains("possession") Then
                        ColPossession = col
                        GoTo suiv
                    End If
' Jump target for every matched header: the scan continues with the next column.
suiv:
                    col = col + 1
                Loop
                ' A row is accepted as the header once any of Statut, Epoque, Date or Designation
                ' was found on it. Row 1 is still refused when it has exactly one filled cell in A
                ' to E while row 2 has more than one, which is treated as a title above the
                ' header.
                If ColStatut <> 0 Or ColEpoque <> 0 Or ColDate <> 0 Or ColDesignation <> 0 Then
                    If Not (d = 1 And NbColLigne1 = 1 And NbColLigne2 > 1) Then
                        Ligne = d - 1
                        Exit Do
                    End If
                End If
                ' When row 1 is refused, row 2 is scanned. If row 2 is also refused, the loop ends
                ' with Ligne still 0.
                d = d + 1
            Loop While d <= 2

            ' The progress window is shown before any lengthy work starts and is updated after
            ' each imported row.
            ProgressionImport.Show()
            ProgressionImport.Lb.Text = "Initialisation en cours - Veuillez patienter SVP"
            ProgressionImport.LabelPourcent.Text = "0 %"

            'Supression des modèles s'ils sont vides
            If MonnaieTableAdapter.CountCollecType(NOM_COLLEC_COURANTE) = 1 Then
                ' When the collection holds exactly one record and the grid's current row has
                ' empty Particularite, Pays, Année and NbTirage, that record is deleted and saved
                ' before the import. Any exception here, such as having no current row, is
                ' ignored.
                Try
                    If MonnaieDataGridView.CurrentRow.Cells("Particularite").Value = "" And MonnaieDataGridView.CurrentRow.Cells("Pays").Value = "" And MonnaieDataGridView.CurrentRow.Cells("Année").Value = "" And MonnaieDataGridView.CurrentRow.Cells("NbTirage").Value = "" Then
                        MonnaieBindingSource.RemoveCurrent()
                        Me.Validate()
                        MonnaieBindingSource.EndEdit()
                        ' The deletion is written to the database before the sequence for this
                        ' collection is reset to 0.
                        MonnaieTableAdapter.Update(MonnaieDBDataSet.Monnaie)
                        ' actualisation de la table séquence
                        SequenceTableAdapter.MettreAJourSequence(0, NOM_COLLEC_COURANTE)
                    End If
                Catch ex As System.Exception
                End Try
            End If

            ' At least one known column must be found.
            If Not (ColStatut = 0 And ColEpoque = 0 And ColDate = 0 And ColDesignation = 0 And ColQualite = 0 And ColTheme = 0 And ColGraveur = 0 And ColPoid = 0 And ColLien = 0 And ColPays = 0 And ColCommentaire = 0 And ColReference = 0 And ColValeurFaciale = 0 And ColCouleur = 0 And ColAlbum = 0 And ColSerie = 0 And ColModeImp = 0 And ColCoteNeuf = 0 And ColCoteNeufC = 0 And ColCoteObli = 0 And ColPrixNeuf = 0 And ColPrixNeufC = 0 And ColPrixObli = 0 And ColQteNeuf = 0 And ColQteNeufC = 0 And ColQteObli = 0 And ColPage = 0 And ColRangee = 0 And ColPosition = 0 And ColAnnee = 0 And ColDouble = 0 And ColPossession = 0) Then

                ' Finds where the data ends: starting at the first data row, it stops at the first
                ' row that begins four consecutive rows empty in columns A to H. Example: with
                ' Ligne = 0, data in rows 2 to 11 and rows 12 to 15 empty,
                ' DerniereLigneRemplieExcelVers becomes 12.
                Dim DerniereLigneRemplieExcelVers As Integer = 0
                NbrLigneOk = 2
                Do
                    ' Only columns A to H decide whether a row counts as empty, so a row filled
                    ' only beyond column H counts as blank.
                    val10 = Trim(XlFeuille.Cells(NbrLigneOk + Ligne, 1).Value) & Trim(XlFeuille.Cells(NbrLigneOk + Ligne, 2).Value) & Trim(XlFeuille.Cells(NbrLigneOk + Ligne, 3).Value) & Trim(XlFeuille.Cells(NbrLigneOk + Ligne, 4).Value) & Trim(XlFeuille.Cells(NbrLigneOk + Ligne, 5).Value) & Trim(XlFeuille.Cells(NbrLigneOk + Ligne, 6).Value) & Trim(XlFeuille.Cells(NbrLigneOk + Ligne, 7).Value) & Trim(XlFeuille.Cells(NbrLigneOk + Ligne, 8).Value)
                    If val10 = "" Then
                        val11 = Trim(XlFeuille.Cells(NbrLigneOk + 1 + Ligne, 1).Value) & Trim(XlFeuille.Cells(NbrLigneOk + 1 + Ligne, 2).Value) & Trim(XlFeuille.Cells(NbrLigneOk + 1 + Ligne, 3).Value) & Trim(XlFeuille.Cells(NbrLigneOk + 1 + Ligne, 4).Value) & Trim(XlFeuille.Cells(NbrLigneOk + 1 + Ligne, 5).Value) & Trim(XlFeuille.Cells(NbrLigneOk + 1 + Ligne, 6).Value) & Trim(XlFeuille.Cells(NbrLigneOk + 1 + Ligne, 7).Value) & Trim(XlFeuille.Cells(NbrLigneOk + 1 + Ligne, 8).Value)
                        If val11 = "" Then
                            val12 = Trim(XlFeuille.Cells(NbrLigneOk + 2 + Ligne, 1).Value) & Trim(XlFeuille.Cells(NbrLigneOk + 2 + Ligne, 2).Value) & Trim(XlFeuille.Cells(NbrLigneOk + 2 + Ligne, 3).Value) & Trim(XlFeuille.Cells(NbrLigneOk + 2 + Ligne, 4).Value) & Trim(XlFeuille.Cells(NbrLigneOk + 2 + Ligne, 5).Value) & Trim(XlFeuille.Cells(NbrLigneOk + 2 + Ligne, 6).Value) & Trim(XlFeuille.Cells(NbrLigneOk + 2 + Ligne, 7).Value) & Trim(XlFeuille.Cells(NbrLigneOk + 2 + Ligne, 8).Value)
                            If val12 = "" Then
                                val13 = Trim(XlFeuille.Cells(NbrLigneOk + 3 + Ligne, 1).Value) & Trim(XlFeuille.Cells(NbrLigneOk + 3 + Ligne, 2).Value) & Trim(XlFeuille.Cells(NbrLigneOk + 3 + Ligne, 3).Value) & Trim(XlFeuille.Cells(NbrLigneOk + 3 + Ligne, 4).Value) & Trim(XlFeuille.Cells(NbrLigneOk + 3 + Ligne, 5).Value) & Trim(XlFeuille.Cells(NbrLigneOk + 3 + Ligne, 6).Value) & Trim(XlFeuille.Cells(NbrLigneOk + 3 + Ligne, 7).Value) & Trim(XlFeuille.Cells(NbrLigneOk + 3 + Ligne, 8).Value)
                                If val13 = "" Then
                                    ' Stores the absolute sheet row of the first of the four empty
                                    ' rows. Fewer than four empty rows in a row are imported as
                                    ' ordinary rows.
                                    DerniereLigneRemplieExcelVers = NbrLigneOk + Ligne
                                    Exit Do
                                End If
                            End If
                        End If
                    End If
                    NbrLigneOk = NbrLigneOk + 1
                Loop
                ' Resets the counter so the import loop starts at the first data row again.
                NbrLigneOk = 2

                ' Imports sheet rows Ligne + 2 up to the row before DerniereLigneRemplieExcelVers;
                ' in the example above that is rows 2 to 11, ten rows. An empty sheet gives no
                ' iterations.
                While NbrLigneOk + Ligne < DerniereLigneRemplieExcelVers

                    ' In this mode the import stops as soon as more than 60 records exist.
                    ' NbrLigneOk - 2 is the number of rows already imported, which the message
                    ' reports. A MsgBox result of 6 is Yes and opens the purchase dialog.
                    If ComboBoxCategorie.Tag = "0" Or STATUTLICENCE = 1 Then
                        total = MonnaieTableAdapter.CountDeMonnaie
                        If total > 60 Then
                            Dim resultat As String = MsgBox("Cette version d'évaluation est limitée en nombre de fiches." + vbCrLf + "Seules les" + Str(NbrLigneOk - 2) + " première(s) ligne(s) du fichier ont été importées" + vbCrLf + "Pour enlever cette limitation, vous devez acheter la version complète (nombre de fiches illimité)." + vbCrLf + "Désirez vous acheter la version complète maintenant ?", MsgBoxStyle.YesNo, "Version d'évaluation")
                            If resultat = 6 Then
                                Commander.ShowDialog()
                            End If
                            Exit While
                        End If
                    End If

                    ' The grid is re-sorted on Num before each row is processed.
                    Me.MonnaieDataGridView.Sort(Me.Num, System.ComponentModel.ListSortDirection.Ascending)

                    ' With STATUTLICENCE = 3 and more than 109 records, the import stops when both
                    ' vval() and VCOMP are false. Either way of leaving the loop still runs the
                    ' normal cleanup below.
                    If STATUTLICENCE = 3 Then
                        total = MonnaieTableAdapter.CountDeMonnaie
                        If total > 109 Then
                            If vval() = False Then
                                If VCOMP = False Then
                                    Showmsgpi()
                                    Exit While

                                End If
                            End If
                        End If

                    End If

                    ' Records are numbered after the existing ones. Example: with total1 = 40, the
                    ' first data row (NbrLigneOk = 2) gets 41, the next 42, and so on.
                    aInserer = total1 + (NbrLigneOk - 1)
                    If ColDesignation > 0 Then
                        ' Each text value is cut to the MaxLength of the form control that edits
                        ' that field, so imported text is never longer than what the form accepts.
                        VarParticularite = Trim(XlFeuille.Cells(NbrLigneOk + Ligne, ColDesignation).Value)
                        VarParticularite = Mid(VarParticularite, 1, TextBoxParticularite.MaxLength)
                    End If
                    If ColPays > 0 Then
                        VarPays = Trim(XlFeuille.Cells(NbrLigneOk + Ligne, ColPays).Value)
                        ' Values that feed lookup tables go through RemplacerCrochet and lose
                        ' every "^" before being truncated. The same cleaned text is used both for
                        ' the lookup table and for the record.
                        VarPays = RemplacerCrochet(VarPays)
                        VarPays = Replace(VarPays, "^", "")
                        VarPays = Mid(VarPays, 1, PaysComboBox.MaxLength)
                    End If

                    If ColStatut > 0 Then
                        ' The Statut column fills VarCategorie, which is stored in the Categorie
                        ' lookup table.
                        VarCategorie = Trim(XlFeuille.Cells(NbrLigneOk + Ligne, ColStatut).Value)
                        VarCategorie = RemplacerCrochet(VarCategorie)
                        VarCategorie = Replace(VarCategorie, "^", "")
                        VarCategorie = Mid(VarCategorie, 1, ComboBoxCategorie.MaxLength)
                    End If

                    If ColTheme > 0 Then
                        ' The Theme column fills VarMatiere, which is stored in the Matière lookup
                        ' table and limited by MatièreComboBox.
                        VarMatiere = Trim(XlFeuille.Cells(NbrLigneOk + Ligne, ColTheme).Value)
                        VarMatiere = RemplacerCrochet(VarMatiere)
                        VarMatiere = Replace(VarMatiere, "^", "")
                        VarMatiere = Mid(VarMatiere, 1, MatièreComboBox.MaxLength)
                    End If

                    If ColQualite > 0 Then
                        ' The Qualite column fills VarDefaut, which is stored in the Etat lookup
                        ' table and limited by ComboBoxEtat.
                        VarDefaut = Trim(XlFeuille.Cells(NbrLigneOk + Ligne, ColQualite).Value)
                        VarDefaut = RemplacerCrochet(VarDefaut)
                        VarDefaut = Replace(VarDefaut, "^", "")
                        VarDefaut = Mid(VarDefaut, 1, ComboBoxEtat.MaxLength)
                    End If

                    If ColCommentaire > 0 Then
                        VarNotes = Trim(XlFeuille.Cells(NbrLigneOk + Ligne, ColCommentaire).Value)
                        VarNotes = Mid(VarNotes, 1, NotesTextBox.MaxLength)
                    End If

                    If ColReference > 0 Then
                        ' The reference text is limited by the length of txtboxNbTirages.
                        VarReference = Trim(XlFeuille.Cells(NbrLigneOk + Ligne, ColReference).Value)
                        VarReference = Mid(VarReference, 1, txtboxNbTirages.MaxLength)
                    End If
                    If ColValeurFaciale > 0 Then
                        VarValeurFaciale = Trim(XlFeuille.Cells(NbrLigneOk + Ligne, ColValeurFaciale).Value)
                        VarValeurFaciale = Mid(VarValeurFaciale, 1, Valeur_facialeTextBox.MaxLength)
                    End If

                    If ColEpoque > 0 Then
                        ' The Epoque column fills VarEtat, which is stored in the Couleur lookup
                        ' table and limited by CouleurComboBox.
                        VarEtat = Trim(XlFeuille.Cells(NbrLigneOk + Ligne, ColEpoque).Value)
                        VarEtat = RemplacerCrochet(VarEtat)
                        VarEtat = Replace(VarEtat, "^", "")
                        VarEtat = Mid(VarEtat, 1, CouleurComboBox.MaxLength)
                    End If


                    If ColCouleur > 0 Then
                        ' The Couleur column fills VarCouleur, which is limited by TxtboxDiametre
                        ' and has no lookup table.
                        VarCouleur = Trim(XlFeuille.Cells(NbrLigneOk + Ligne, ColCouleur).Value)
                        VarCouleur = Mid(VarCouleur, 1, TxtboxDiametre.MaxLength)
                    End If

                    If ColAlbum > 0 Then
                        VarAlbum = Trim(XlFeuille.Cells(NbrLigneOk + Ligne, ColAlbum).Value)
                        VarAlbum = Mid(VarAlbum, 1, TextBoxClasseur.MaxLength)
                    End If

                    If ColPoid > 0 Then
                        VarPoid = Trim(XlFeuille.Cells(NbrLigneOk + Ligne, ColPoid).Value)
                        VarPoid = Mid(VarPoid, 1, txtboxPoid.MaxLength)
                    End If

                    If ColAnnee > 0 Then
                        VarAnnee = Trim(XlFeuille.Cells(NbrLigneOk + Ligne, ColAnnee).Value)
                        VarAnnee = Mid(VarAnnee, 1, AnnéeTextBox.MaxLength)
                    End If

                    If ColLien > 0 Then
                        VarLien = Trim(XlFeuille.Cells(NbrLigneOk + Ligne, ColLien).Value)
                        VarLien = Mid(VarLien, 1, TextBoxLien.MaxLength)
                    End If

                    If ColSerie > 0 Then
                        VarSerie = Trim(XlFeuille.Cells(NbrLigneOk + Ligne, ColSerie).Value)
                        VarSerie = RemplacerCrochet(VarSerie)
                        VarSerie = Replace(VarSerie, "^", "")
                        VarSerie = Mid(VarSerie, 1, ComboSerie.MaxLength)
                    End If

                    If ColGraveur > 0 Then
                        VarGraveur = Trim(XlFeuille.Cells(NbrLigneOk + Ligne, ColGraveur).Value)
                        VarGraveur = Mid(VarGraveur, 1, TextBoxGraveur.MaxLength)
                    End If

                    If ColModeImp > 0 Then
                        ' The print-mode column fills VarDevises, which is stored in the Devises
                        ' lookup table.
                        VarDevises = Trim(XlFeuille.Cells(NbrLigneOk + Ligne, ColModeImp).Value)
                        VarDevises = RemplacerCrochet(VarDevises)
                        VarDevises = Replace(VarDevises, "^", "")
                        VarDevises = Mid(VarDevises, 1, DevisesComboBox.MaxLength)
                    End If


                    If ColCoteNeuf > 0 Then
                        VarCoteNeuf = Trim(XlFeuille.Cells(NbrLigneOk + Ligne, ColCoteNeuf).Value)
                        ' Cote and price values are kept as text and cut to 10 characters rather
                        ' than to a control's length.
                        VarCoteNeuf = Mid(VarCoteNeuf, 1, 10)
                    End If

                    If ColCoteNeufC > 0 Then
                        VarCoteNeufC = Trim(XlFeuille.Cells(NbrLigneOk + Ligne, ColCoteNeufC).Value)
                        VarCoteNeufC = Mid(VarCoteNeufC, 1, 10)
                    End If

                    If ColCoteObli > 0 Then
                        VarCoteObli = Trim(XlFeuille.Cells(NbrLigneOk + Ligne, ColCoteObli).Value)
                        VarCoteObli = Mid(VarCoteObli, 1, 10)
                    End If

                    If ColPrixNeuf > 0 Then
                        VarPrixNeuf = Trim(XlFeuille.Cells(NbrLigneOk + Ligne, ColPrixNeuf).Value)
                        VarPrixNeuf = Mid(VarPrixNeuf, 1, 10)
                    End If

                    If ColPrixNeufC > 0 Then
                        VarPrixNeufC = Trim(XlFeuille.Cells(NbrLigneOk + Ligne, ColPrixNeufC).Value)
                        VarPrixNeufC = Mid(VarPrixNeufC, 1, 10)
                    End If

                    If ColPrixObli > 0 Then
                        VarPrixObli = Trim(XlFeuille.Cells(NbrLigneOk + Ligne, ColPrixObli).Value)
                        VarPrixObli = Mid(VarPrixObli, 1, 10)
                    End If

                    If ColQteNeuf > 0 Then
                        ' Val reads the leading number and ignores the rest, so "3 ex." gives 3
                        ' and an empty cell gives 0. CInt then rounds any fractional part.
                        VarQteNeuf = CInt(Val(CStr(XlFeuille.Cells(NbrLigneOk + Ligne, ColQteNeuf).Value)))
                    End If
                    If ColQteNeufC > 0 Then
                        VarQteNeufC = CInt(Val(CStr(XlFeuille.Cells(NbrLigneOk + Ligne, ColQteNeufC).Value)))
                    End If
                    If ColQteObli > 0 Then
                        VarQteObli = CInt(Val(CStr(XlFeuille.Cells(NbrLigneOk + Ligne, ColQteObli).Value)))
                    End If

                    If ColPage > 0 Then
                        VarPage = Trim(XlFeuille.Cells(NbrLigneOk + Ligne, ColPage).Value)
                        VarPage = Mid(VarPage, 1, TxtBoxPage.MaxLength)
                    End If
                    If ColRangee > 0 Then
                        VarRangee = Trim(XlFeuille.Cells(NbrLigneOk + Ligne, ColRangee).Value)
                        VarRangee = Mid(VarRangee, 1, txtboxRangee.MaxLength)
                    End If
                    If ColPosition > 0 Then
                        VarPosition = Trim(XlFeuille.Cells(NbrLigneOk + Ligne, ColPosition).Value)
                        VarPosition = Mid(VarPosition, 1, txtBoxPosition.MaxLength)
                    End If

                    If ColDouble > 0 Then
                        ' Only "oui", in any letter case and with spaces trimmed, means 1; every
                        ' other value, including an empty cell, means 0.
                        VarDouble = LCase(Trim(XlFeuille.Cells(NbrLigneOk + Ligne, ColDouble).Value))
                        If VarDouble = "oui" Then
                            VarDouble = "1"
                        Else
                            VarDouble = "0"
                        End If
                    End If
                    If ColPossession > 0 Then
                        VarPossession = LCase(Trim(XlFeuille.Cells(NbrLigneOk + Ligne, ColPossession).Value))
                        If VarPossession = "oui" Then
                            VarPossession = "1"
                        Else
                            VarPossession = "0"
                        End If
                    End If

                    If ColDate > 0 Then
                        Try
                            ' A cell that cannot be converted to a date leaves VarDate empty. The
                            ' row is then inserted through the variant that takes no date.
                            VarDate = System.Convert.ToDateTime(Trim(XlFeuille.Cells(NbrLigneOk + Ligne, ColDate).Value))
                        Catch ex As Exception
                            VarDate = Nothing
                        End Try

                    End If

                    ' The connection and command type are reassigned for each row, but they are
                    ' the same objects every time.
                    MaCommand.Connection = CNXPAYS
                    MaCommand.CommandType = CommandType.Text

                    Try
                        ' Each lookup value follows the same pattern: look it up with LIKE, insert
                        ' it if no row came back, and set the matching refresh flag. Empty values
                        ' are skipped, and any exception is swallowed so a failed lookup does not
                        ' stop the row from being imported.
                        If VarPays <> "" Then
                            MaCommand.Parameters.Clear()
                            MaCommand.Parameters.AddWithValue("@Pays", VarPays)
                            MaCommand.CommandText = "SELECT * FROM Pays where Pays like ?;"
                            MyReader = MaCommand.ExecuteReader

                            If MyReader.HasRows = False Then
                                newPays = True
                                MyReader.Close()
                                MaCommand.CommandText = "INSERT INTO Pays (Pays) VALUES (?)"
                                ' The INSERT reuses the single parameter added for the SELECT, so
                                ' it stores exactly the text that was looked up.
                                MaCommand.ExecuteNonQuery()

                            Else
                                MyReader.Close()

                            End If
                        End If
                    Catch ex As Exception
                    End Try

                    Try
                        If VarCategorie <> "" Then
                            MaCommand.Parameters.Clear()
                            MaCommand.Parameters.AddWithValue("@Categorie", VarCategorie)
                            MaCommand.CommandText = "SELECT * FROM Categorie where Categorie like ?;"
                            MyReader = MaCommand.ExecuteReader

                            If MyReader.HasRows = False Then
                                newCategorie = True
                                MyReader.Close()
                                MaCommand.CommandText = "INSERT INTO Categorie (Categorie) VALUES (?)"
                                MaCommand.ExecuteNonQuery()

                            Else
                                MyReader.Close()

                            End If
                        End If
                    Catch ex As Exception
                    End Try

                    Try
                        If VarMatiere <> "" Then
                            MaCommand.Parameters.Clear()
                            MaCommand.Parameters.AddWithValue("@Matiere", VarMatiere)
                            MaCommand.CommandText = "SELECT * FROM Matière where Matière like ?;"
                            MyReader = MaCommand.ExecuteReader

                            If MyReader.HasRows = False Then
                                newMatiere = True
                                MyReader.Close()
                                MaCommand.CommandText = "INSERT INTO Matière (Matière) VALUES (?)"
                                MaCommand.ExecuteNonQuery()

                            Else
                                MyReader.Close()

                            End If
                        End If
                    Catch ex As Exception
                    End Try

                    Try
                        If VarDefaut <> "" Then
                            MaCommand.Parameters.Clear()
                            MaCommand.Parameters.AddWithValue("@Etat", VarDefaut)
                            MaCommand.CommandText = "SELECT * FROM Etat where Etat like ?;"
                            MyReader = MaCommand.ExecuteReader

                            If MyReader.HasRows = False Then
                                newDefaut = True
                                MyReader.Close()
                                MaCommand.CommandText = "INSERT INTO Etat (Etat) VALUES (?)"
                                MaCommand.ExecuteNonQuery()

                            Else
                                MyReader.Close()

                            End If
                        End If
                    Catch ex As Exception
                    End Try

                    Try
                        If VarEtat <> "" Then
                            MaCommand.Parameters.Clear()
                            MaCommand.Parameters.AddWithValue("@Couleur", VarEtat)
                            MaCommand.CommandText = "SELECT * FROM Couleur where Couleur like ?;"
                            MyReader = MaCommand.ExecuteReader

                            If MyReader.HasRows = False Then
                                newCouleur = True
                                MyReader.Close()
                                MaCommand.CommandText = "INSERT INTO Couleur (Couleur) VALUES (?)"
                                MaCommand.ExecuteNonQuery()

                            Else
                                MyReader.Close()

                            End If
                        End If
                    Catch ex As Exception
                    End Try

                    Try
                        If VarSerie <> "" Then
                            MaCommand.Parameters.Clear()
                            MaCommand.Parameters.AddWithValue("@Serie", VarSerie)
                            MaCommand.CommandText = "SELECT * FROM Serie where Serie like ?;"
                            MyReader = MaCommand.ExecuteReader

                            If MyReader.HasRows = False Then
                                newSerie = True
                                MyReader.Close()
                                MaCommand.CommandText = "INSERT INTO Serie (Serie) VALUES (?)"
                                MaCommand.ExecuteNonQuery()

                            Else
                                MyReader.Close()

                            End If
                        End If
                    Catch ex As Exception
                    End Try

                    Try
                        If VarDevises <> "" Then
                            MaCommand.Parameters.Clear()
                            MaCommand.Parameters.AddWithValue("@Devises", VarDevises)
                            MaCommand.CommandText = "SELECT * FROM Devises where Devises like ?;"
                            MyReader = MaCommand.ExecuteReader

                            If MyReader.HasRows = False Then
                                newDevises = True
                                MyReader.Close()
                                MaCommand.CommandText = "INSERT INTO Devises (Devises) VALUES (?)"
                                MaCommand.ExecuteNonQuery()

                            Else
                                MyReader.Close()

                            End If
                        End If
                    Catch ex As Exception
                    End Try

                    ' The counter is advanced before the insert, so the progress display counts
                    ' the row being inserted as done.
                    NbrLigneOk = NbrLigneOk + 1
                    ProgressionImport.Show()
                    ' Progress is the share of rows done out of the data row count. Example: with
                    ' 10 data rows, after the first row (NbrLigneOk = 3) it shows (3 - 2) / (12 -
                    ' 0 - 2) * 100 = 10.
                    ProgressionImport.ProgressBar1.Value = (NbrLigneOk - 2) / (DerniereLigneRemplieExcelVers - Ligne - 2) * 100
                    ProgressionImport.Lb.Text = Trim((NbrLigneOk - 2).ToString) + " lignes importées sur " + (DerniereLigneRemplieExcelVers - Ligne - 2).ToString
                    ProgressionImport.LabelPourcent.Text = Math.Round(((NbrLigneOk - 2) / (DerniereLigneRemplieExcelVers - Ligne - 2)) * 100).ToString + " %"
                    ProgressionImport.Select()
                    ProgressionImport.Refresh()

                    Try
                        ' A row with a date uses the insert that takes a date; any other row uses
                        ' the variant without one. Both receive the same numbering, collection
                        ' name and field values.
                        If VarDate <> "" Then
                            MonnaieTableAdapter.InsertDepuisExcel_1(aInserer, NOM_COLLEC_COURANTE, VarParticularite, VarPays, VarCategorie, VarMatiere, VarDefaut, VarNotes, VarReference, VarValeurFaciale, VarEtat, VarCouleur, VarAlbum, CDate(VarDate), VarPoid, VarAnnee, VarLien, VarSerie, VarGraveur, VarDevises, VarCoteNeuf, VarCoteNeufC, VarCoteObli, VarPrixNeuf, VarPrixNeufC, VarPrixObli, VarQteNeuf, VarQteNeufC, VarQteObli, VarPage, VarRangee, VarPosition, CInt(VarPossession), CInt(VarDouble))
                        Else
                            MonnaieTableAdapter.InsertDepuisExcel_2SansDate(aInserer, NOM_COLLEC_COURANTE, VarParticularite, VarPays, VarCategorie, VarMatiere, VarDefaut, VarNotes, VarReference, VarValeurFaciale, VarEtat, VarCouleur, VarAlbum, VarPoid, VarAnnee, VarLien, VarSerie, VarGraveur, VarDevises, VarCoteNeuf, VarCoteNeufC, VarCoteObli, VarPrixNeuf, VarPrixNeufC, VarPrixObli, VarQteNeuf, VarQteNeufC, VarQteObli, VarPage, VarRangee, VarPosition, CInt(VarPossession), CInt(VarDouble))
                        End If

                    Catch ex As Exception

                        ' A failed insert is counted and the loop moves on to the next row;
                        ' PasserCommentaireEn4000 is called each time.
                        erreurinsert = erreurinsert + 1
                        PasserCommentaireEn4000()
                    End Try

                End While

            Else
                MsgBox("Le fichier ne contient aucune colonne à importer." + vbCrLf + vbCrLf + "-Le tableau doit contenir au moins une colonne ayant pour titre" + vbCrLf + "DESIGNATION, PAYS, STATUT,THEME, QUALITE, REFERENCE, VALEUR FACIALE ou COMMENTAIRE" + vbCrLf + vbCrLf + "-L'entête (titres des colonnes) doit obligatoirement être située sur la toute première ligne du tableau.")

            End If


            ' Cleanup runs whether the loop finished, stopped at a licence limit, or no column was
            ' recognised.
            ProgressionImport.Close()

            XlClasseur.Close()
            XlApp.Quit()
            XlApp = Nothing
            ' Only lists whose tables gained entries during this import are reloaded.
            If newPays Then RafraichirListePays()
            If newCategorie Then RafraichirListeStatut()
            If newMatiere Then RafraichirListeTheme()
            If newDefaut Then RafraichirListeQualite()
            If newCouleur Then RafraichirListeTypePoste()
            If newSerie Then RafraichirListeSerie()
            If newDevises Then RafraichirModeImp()

            Try

                ' The grid is reloaded with the current collection; errors during the reload are
                ' ignored.
                MonnaieTableAdapter.FillByCOLLECTYPE(Me.MonnaieDBDataSet.Monnaie, NOM_COLLEC_COURANTE)
                MonnaieTableAdapter.Dispose()
            Catch ex As Exception
            End Try
            ' Success count is rows processed minus failed inserts. Example: 10 rows with 1
            ' failure reports 9. When no header was recognised, NbrLigneOk is still 2, the count
            ' is 0 and no message is shown.
            If NbrLigneOk - 2 - erreurinsert > 0 Then
                AfficherTout(True)
                MsgBox(Str(NbrLigneOk - 2 - erreurinsert) + " ligne(s) importée(s) avec succès")
            End If
        End If
        ' Restores the French culture set aside at the start; this also runs when the dialog was
        ' cancelled.
        Thread.CurrentThread.CurrentCulture = CultureInfo.CreateSpecificCulture("fr-FR")
        CNXPAYS.Close()

    End Sub


End Class
