' Imports an XLS, XLSX or ODS spreadsheet chosen by the user into the current collection, driving
' OpenOffice through COM late binding. ImporterListeDepuisOffice first finds a header row among
' the first two sheet rows and records the column of each recognised title. It then finds where
' the data ends by looking for four blank rows in a row. Each data row is read through those
' column positions, trimmed, cleaned and cut to the form's field lengths. Lookup values missing
' from their tables are added through an OleDb connection, and the row is inserted through
' MonnaieTableAdapter. Afterwards only the lookup lists that had a missing value are refreshed,
' and the grid is reloaded for NOM_COLLEC_COURANTE.
Imports System.ComponentModel
Imports System.IO


Partial Public Class Accueil
    Inherits System.Windows.Forms.Form


    Private Sub ImporterListeDepuisOffice()

        Dim DOC2 As Object
        Dim objServiceManager As Object
        Dim objDesktop As Object
        Dim appOpenOffice As Object

        ' Current record counter of the collection, read from MonnaieTableAdapter.ScalarQuery.
        ' Imported rows are numbered from it, so a value of 40 gives the first imported row the
        ' number 41.
        Dim Numic As Integer

        '--------------------------------------------
        'Variables correspondant aux données du fichier
        '--------------------------------------------
        Dim mypays As String = ""
        ' Per-row values read from the sheet. A column that has no header keeps its initial value
        ' for every row, so text fields stay empty and mydoublon and mypossession stay "0".
        Dim mycategorie As String = ""
        Dim mymat As String = ""
        Dim myetat As String = ""
        Dim myepoque As String = ""
        Dim myref As String = ""
        Dim myvaleurfaciale As String = ""
        Dim mycolor As String = ""
        Dim mydiam As String = ""
        Dim myalbum As String = ""
        Dim myseries As String = ""
        Dim mypoid As String = ""
        Dim myannee As String = ""
        Dim mylink As String = ""
        Dim mymodimp As String = ""
        Dim mycotenf As String = ""
        Dim mycotencf As String = ""
        Dim mycoteob As String = ""
        Dim myprixnf As String = ""
        Dim myprixncf As String = ""
        Dim myprixob As String = ""
        Dim mydoublon As String = "0"
        Dim mypossession As String = "0"

        ' Quantities for neuf, neuf charnière and oblitéré, parsed with Val so they stay numeric.
        ' They are 0 when the column is absent.
        Dim myqt As Integer = 0
        Dim myqt2 As Integer = 0
        Dim myqt3 As Integer = 0

        Dim mypage As String = ""
        Dim myrangee As String = ""
        Dim myposition As String = ""


        ' FinTableau1 is the zero-based sheet row holding the headers, 0 or 1, and data starts on
        ' the row after it. PlusFin1 is the 1-based header candidate being tested.
        Dim FinTableau1 As Integer
        Dim PlusFin1 As Integer

        ' Row counter relative to the header: sheet row MaLigne - 1 + FinTableau1 is read, so
        ' MaLigne = 2 is the first row under the header.
        Dim MaLigne As Integer = 2

        ' Zero-based column examined while scanning header titles. The scan never goes past column
        ' 79.
        Dim colonneTitre As Integer
        Dim titreColonne As String


        ' Record number given to the row being inserted, computed as Numic + (MaLigne - 1).
        Dim linesimport As Integer
        ' Each of these holds the 1-based sheet column of a recognised header, or 0 when no title
        ' matched. Every read subtracts 1 to get the zero-based column that getcellbyposition
        ' expects, and each "> 0" test means the column exists.
        Dim pays1 As Integer
        Dim cat1 As Integer
        Dim epoq1 As Integer
        Dim partic1 As Integer
        Dim ref1 As Integer
        Dim date1 As Integer
        Dim theme1 As Integer
        Dim album1 As Integer
        Dim graveur1 As Integer
        Dim couleur1 As Integer
        Dim valeurfaciale1 As Integer
        Dim qualite1 As Integer
        Dim poid1 As Integer
        Dim lien1 As Integer
        Dim annee1 As Integer
        Dim series1 As Integer
        Dim modeimp1 As Integer
        Dim cotenf1 As Integer
        Dim cotencf1 As Integer
        Dim coteob1 As Integer
        Dim prixnf1 As Integer
        Dim prixncf1 As Integer
        Dim prixob1 As Integer
        Dim qtnf1 As Integer
        Dim qtncf1 As Integer
        Dim qtob1 As Integer
        Dim page1 As Integer
        Dim rangee1 As Integer
        Dim position1 As Integer
        Dim comment1 As Integer
        Dim doublon1 As Integer
        Dim possession1 As Integer


        ' titre1 is the désignation, titre2 the comment and titre3 the acquisition date as text. A
        ' titre3 left empty or set to Nothing routes the row to the insert without date.
        Dim titre1 As String = ""
        Dim titre2 As String = ""
        Dim titre3 As String = ""

        ' Rows whose insert threw; they are subtracted from the success count shown at the end.
        Dim lignesEchouees As Integer = 0

        ' Each flag is set when a value was not found in its lookup table and an insert was
        ' attempted. Only the lists whose flag is set are refreshed after the import.
        Dim ErrDoublonpays As Boolean = False
        Dim ErrDoublonstat As Boolean = False
        Dim ErrDoublontheme As Boolean = False
        Dim ErrDoublonqualite As Boolean = False
        Dim ErrDoublonepoque As Boolean = False
        Dim ErrDoublonserie As Boolean = False
        Dim ErrDoublonmodeimp As Boolean = False

        '-----------------------------------------------------------
        'Ouvrir ou se trouve le fichier à importer 

        Dim lecteur As OleDb.OleDbDataReader
        ' OleDb connection built from CNXSTRING, used for the lookup-table checks and inserts of
        ' every row. It is closed on each exit path of the method, including a cancelled file
        ' dialog.
        Dim CMD As New OleDb.OleDbCommand
        Dim XLS As New OleDb.OleDbConnection
        XLS.ConnectionString = CNXSTRING
        XLS.Open()


        Dim fichier As String = ""
        Dim flagOK As Boolean = True
        ' Empty argument array passed to loadComponentFromURL, so the document opens with default
        ' load properties.
        Dim objArg(-1) As Object
        Dim fileName As String = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
        ' The folder of the last import is remembered through GetSetting and SaveSetting; the
        ' Documents folder is used when nothing is stored yet.
        Dim pastdir = GetSetting("ObveVex", "ListItem", "CHFE", fileName)
        OpenFileDialog1.Title = "Importer depuis un fichier Excel ou Open Office"
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.InitialDirectory = pastdir
        OpenFileDialog1.Filter = "Fichier Excel ou OpenOffice calc (*.XLS;*.XLSX;*.ODS)|*.XLS;*.XLSX;*.ODS|All files (*.*)|*.*"
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then

            Application.DoEvents()
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            fichier = OpenFileDialog1.FileName
            ' Stores the folder of the chosen file so the next import dialog opens there.
            SaveSetting("ObveVex", "ListItem", "CHFE", Path.GetDirectoryName(OpenFileDialog1.FileName))

            ReDim objArg(-1)
            Try

                ' Create the ServiceManager 
                objServiceManager = CreateObject("com.sun.star.ServiceManager")
                objDesktop = objServiceManager.createInstance("com.sun.star.frame.Desktop")
            Catch exc As Exception

                ' CreateObject fails when the ServiceManager ProgID is not registered. The flag
                ' turns that failure into a message and an early exit, and the OleDb connection is
                ' closed first.
                flagOK = False

            End Try
            If flagOK = False Then
                MsgBox("Cette fonction nécessite OpenOffice Calc sur votre PC." & vbCrLf & "Vérifiez que l'application est correctement installée.")
                XLS.Close()
                Exit Sub
            End If

            Dim infoFichier As New FileInfo(fichier)
            ' The size in bytes only drives a warning above 900000 bytes; the import itself runs
            ' the same way for any size.
            Dim tailleFichier As Integer = CInt(infoFichier.Length)
            If tailleFichier > 900000 Then MsgBox("Le fichier est volumineux." & vbCrLf & "L'opération peut prendre plusieurs minutes" & vbCrLf & "Merci de patienter pendant le traitement", MsgBoxStyle.Information, "Information")

            Try
                appOpenOffice = objDesktop.loadComponentFromURL("file:///" & fichier, "_blank", 0, objArg)
                appOpenOffice.CurrentController.Frame.ContainerWindow.setVisible(False)

                DOC2 = appOpenOffice.Sheets.getByIndex(0)
            Catch ex As Exception
                MsgBox("format de fichier non valide")
                ' On a load or sheet failure the document, if one was created, is closed before
                ' leaving, together with the OleDb connection.
                If appOpenOffice IsNot Nothing Then appOpenOffice.close(True)
                XLS.Close()
                Exit Sub
            End Try

            ' SaveEnregistrement runs before the counter is read and before any row is inserted.
            SaveEnregistrement()


            'recuperer le compteur actuel
            Try
                ' If the counter query throws, numbering starts from Numic = 0, so the first
                ' imported row gets 1.
                Numic = MonnaieTableAdapter.ScalarQuery(NOM_COLLEC_COURANTE)
            Catch ex As Exception
                Numic = 0
            End Try

            ' Counts non-empty cells in columns 1 to 5 of sheet rows 0 and 1; myint is incremented
            ' before use, so column 0 is never tested. These counts detect a lone title cell
            ' sitting above the real header row.
            Dim myint As Integer = 0
            Dim RowEn0 As Integer = 0
            Dim RowEn1 As Integer = 0
            While myint < 5
                myint = myint + 1

                If Trim(DOC2.getcellbyposition(myint, 0).String) <> "" Then
                    RowEn0 = RowEn0 + 1
                End If
                If Trim(DOC2.getcellbyposition(myint, 1).String) <> "" Then
                    RowEn1 = RowEn1 + 1
                End If

            End While

            ' Tries sheet row 0 as the header, then row 1; the first one that qualifies sets
            ' FinTableau1. If neither qualifies, FinTableau1 keeps its default 0.
            For PlusFin1 = 1 To 2
                colonneTitre = 0

                'boucler jusqu'à arriver au bout du tableau
                While True
                    ' Titles are trimmed and lowercased before matching, so " PAYS " and "Pays"
                    ' both match "pays". Empty cells are skipped rather than ending the scan, so
                    ' gaps between header columns are allowed.
                    titreColonne = LCase(Trim(DOC2.getcellbyposition(colonneTitre, PlusFin1 - 1).String))
                    While titreColonne = "" And colonneTitre < 80
                        colonneTitre = colonneTitre + 1
                        titreColonne = LCase(Trim(DOC2.getcellbyposition(colonneTitre, PlusFin1 - 1).String))
                    End While

                    ' Ending here limits the header scan to columns 0 to 79; a title further right
                    ' is never recognised.
                    If colonneTitre >= 80 Then
                        Exit While
                    End If

                    'initialiser certaines données si champ vide
                    If If(LIBELLE_STATUT = "", titreColonne.Contains("statu"), titreColonne.Contains(LCase(LIBELLE_STATUT))) Then
                        cat1 = colonneTitre + 1
                    ElseIf If(LIBELLE_EPOQUE = "", titreColonne.Contains("poste"), titreColonne.Contains(LCase(LIBELLE_EPOQUE))) Then
                        epoq1 = colonneTitre + 1
                    ElseIf If(LIBELLE_DATEACQUISITION = "", titreColonne.Contains("date"), titreColonne.Contains(LCase(LIBELLE_DATEACQUISITION))) Then
                        date1 = colonneTitre + 1
                    ElseIf If(LIBELLE_DESIGNATION = "", titreColonne.Contains("designation") Or titreColonne.Contains("désignation"), titreColonne.Contains(LCase(LIBELLE_DESIGNATION))) Then
                        partic1 = colonneTitre + 1
                    ElseIf If(LIBELLE_QUALITE = "", titreColonne.Contains("qualité"), titreColonne.Contains(LCase(LIBELLE_QUALITE))) Then
                        qualite1 = colonneTitre + 1
                    ElseIf If(LIBELLE_THEME = "", titreColonne.Contains("theme") Or titreColonne.Contains("thème"), titreColonne.Contains(LCase(LIBELLE_THEME))) Then
                        theme1 = colonneTitre + 1
                    ElseIf If(LIBELLE_GRAVEUR = "", titreColonne.Contains("auteur"), titreColonne.Contains(LCase(LIBELLE_GRAVEUR))) Then
                        graveur1 = colonneTitre + 1
                    ElseIf If(LIBELLE_POID = "", titreColonne.Contains("dentelure"), titreColonne.Contains(LCase(LIBELLE_POID))) Then
                        poid1 = colonneTitre + 1
                    ElseIf titreColonne.Contains("lien") Then
                        lien1 = colonneTitre + 1
                    ElseIf titreColonne.Contains("pays") Then
                        pays1 = colonneTitre + 1
                    ElseIf titreColonne.Contains("commentaire") Or titreColonne.Contains("comment") Then
                        comment1 = colonneTitre + 1
                    ElseIf titreColonne.Contains("reference") Or titreColonne.Contains("réference") Or titreColonne.Contains("ref.") Or titreColonne.Contains("yvert") Or titreColonne.Contains("y&t") Then
                        ref1 = colonneTitre + 1
                    ElseIf titreColonne.Contains("valeur") Or titreColonne.Contains("faciale") Then
                        valeurfaciale1 = colonneTitre + 1
                    ElseIf titreColonne.Contains("couleur") Then
                        couleur1 = colonneTitre + 1
                    ElseIf titreColonne.Contains("album") Then
                        album1 = colonneTitre + 1
                    ElseIf titreColonne.Contains("annee") Or titreColonne.Contains("année") Then
                        annee1 = colonneTitre + 1
                    ElseIf titreColonne.Contains("serie") Or titreColonne.Contains("série") Then
                        series1 = colonneTitre + 1
                    ElseIf titreColonne.Contains("impression") Or titreColonne.Contains("mode") Then
                        modeimp1 = colonneTitre + 1
                    ElseIf titreColonne.Contains("cote neuf") And Not titreColonne.Contains("neuf c") Then
                        cotenf1 = colonneTitre + 1
                    ElseIf titreColonne.Contains("cote neuf c") Then
                        cotencf1 = colonneTitre + 1
                    ElseIf titreColonne.Contains("cote obli") Then
                        coteob1 = colonneTitre + 1
                    ElseIf titreColonne.Contains("prix") And titreColonne.Contains("neuf") And Not titreColonne.Contains("neuf c") Then
                        prixnf1 = colonneTitre + 1
                    ElseIf titreColonne.Contains("prix") And titreColonne.Contains("neuf c") Then
                        prixncf1 = colonneTitre + 1
                    ElseIf titreColonne.Contains("prix ob") Then
                        prixob1 = colonneTitre + 1
                    ElseIf (titreColonne.Contains("qt") Or titreColonne.Contains("quant")) And titreColonne.Contains("neuf") And Not titreColonne.Contains("neuf c") Then
                        qtnf1 = colonneTitre + 1
                    ElseIf (titreColonne.Contains("qt") Or titreColonne.Contains("quant")) And titreColonne.Contains("neuf c") Then
                        qtncf1 = colonneTitre + 1
                    ElseIf (titreColonne.Contains("qt") Or titreColonne.Contains("quant")) And titreColonne.Contains("ob") Then
                        qtob1 = colonneTitre + 1
                    ElseIf titreColonne.Contains("page") Then
                        page1 = colonneTitre + 1
                    ElseIf titreColonne.Contains("rangée") Or titreColonne.Contains("rangee") Then
                        rangee1 = colonneTitre + 1
                    ElseIf titreColonne.Contains("position") Then
                        position1 = colonneTitre + 1
                    ElseIf titreColonne.Contains("double") Then
                        doublon1 = colonneTitre + 1
                    ElseIf titreColonne.Contains("possession") Then
                        possession1 = colonneTitre + 1
                    End If

                    ' Moves past the title just handled so the next pass starts on the following
                    ' column.
                    colonneTitre = colonneTitre + 1
                End While


                ' A row counts as the header only if it yielded at least one of statut, époque,
                ' date or désignation. Row 0 is still refused when exactly one of its columns 1 to
                ' 5 is filled while row 1 has more. For example, a sheet title in row 0 above real
                ' headers in row 1 gives FinTableau1 = 1.
                If Not (cat1 = 0 And epoq1 = 0 And date1 = 0 And partic1 = 0) Then
                    If Not (PlusFin1 = 1 And RowEn0 = 1 And RowEn1 > 1) Then
                        FinTableau1 = PlusFin1 - 1
                        Exit For
                    End If
                End If

            Next

            ' The progress window is shown before the cleanup and the last-row search, so the user
            ' sees activity during them.
            My.Forms.ProgressionImport.Show()
            My.Forms.ProgressionImport.Lb.Text = "Initialisation en cours - Veuillez patienter SVP"
            My.Forms.ProgressionImport.LabelPourcent.Text = "0 %"

            'supprimer la première ligne si aucun d'éléments saisis sur la première ligne
            If MonnaieTableAdapter.CountCollecType(NOM_COLLEC_COURANTE) = 1 Then
                ' Any exception during this check or save is ignored, and the import goes on with
                ' the record left in place.
                Try
                    If MonnaieDataGridView.CurrentRow.Cells("Particularite").Value = "" And MonnaieDataGridView.CurrentRow.Cells("Pays").Value = "" And MonnaieDataGridView.CurrentRow.Cells("Année").Value = "" And MonnaieDataGridView.CurrentRow.Cells("NbTirage").Value = "" Then
                        MonnaieBindingSource.RemoveCurrent()
                        Me.Validate()
                        Me.MonnaieBindingSource.EndEdit()
                        Me.MonnaieTableAdapter.Update(Me.MonnaieDBDataSet.Monnaie)
                        SequenceTableAdapter.MettreAJourSequence(0, NOM_COLLEC_COURANTE)
                    End If

                Catch EX As Exception
                End Try
            End If

            'injecter les données dans la table SQL si au moins une des colonnes dispose d'au moins une valeur
            If Not (cat1 = 0 And epoq1 = 0 And date1 = 0 And partic1 = 0 And qualite1 = 0 And theme1 = 0 And graveur1 = 0 And poid1 = 0 And lien1 = 0 And pays1 = 0 And comment1 = 0 And ref1 = 0 And valeurfaciale1 = 0 And couleur1 = 0 And album1 = 0 And series1 = 0 And modeimp1 = 0 And cotenf1 = 0 And cotencf1 = 0 And coteob1 = 0 And prixnf1 = 0 And prixncf1 = 0 And prixob1 = 0 And qtnf1 = 0 And qtncf1 = 0 And qtob1 = 0 And page1 = 0 And rangee1 = 0 And position1 = 0 And annee1 = 0 And doublon1 = 0 And possession1 = 0) Then

                ' DerniereLigne ends up one more than the zero-based index of the first row of the
                ' closing blank block, so every row before that block is imported.
                Dim DerniereLigne As Integer = 0
                MaLigne = 2

                'avant d'importer les lignes on calcule la première ligne de cellule vide dans le fichier
                While True
                    ' A row counts as blank when columns 0 to 7 are all empty after trimming, so
                    ' data only in columns beyond 7 looks blank. The end is a blank row followed
                    ' by three more blank rows; up to three blank rows inside the data are kept
                    ' and imported. Example: header in row 0, data in rows 1 to 10, rows 11 to 14
                    ' blank; at MaLigne = 12 all four tests are empty and DerniereLigne = 12.
                    Dim cellTest1 As String = Trim(DOC2.getcellbyposition(0, MaLigne - 1 + FinTableau1).String) & Trim(DOC2.getcellbyposition(1, MaLigne - 1 + FinTableau1).String) & Trim(DOC2.getcellbyposition(2, MaLigne - 1 + FinTableau1).String) & Trim(DOC2.getcellbyposition(3, MaLigne - 1 + FinTableau1).String) & Trim(DOC2.getcellbyposition(4, MaLigne - 1 + FinTableau1).String) & Trim(DOC2.getcellbyposition(5, MaLigne - 1 + FinTableau1).String) & Trim(DOC2.getcellbyposition(6, MaLigne - 1 + FinTableau1).String) & Trim(DOC2.getcellbyposition(7, MaLigne - 1 + FinTableau1).String)
                    If cellTest1 = "" Then
                        Dim cellTest2 As String = Trim(DOC2.getcellbyposition(0, MaLigne + FinTableau1).String) & Trim(DOC2.getcellbyposition(1, MaLigne + FinTableau1).String) & Trim(DOC2.getcellbyposition(2, MaLigne + FinTableau1).String) & Trim(DOC2.getcellbyposition(3, MaLigne + FinTableau1).String) & Trim(DOC2.getcellbyposition(4, MaLigne + FinTableau1).String) & Trim(DOC2.getcellbyposition(5, MaLigne + FinTableau1).String) & Trim(DOC2.getcellbyposition(6, MaLigne + FinTableau1).String) & Trim(DOC2.getcellbyposition(7, MaLigne + FinTableau1).String)
                        If cellTest2 = "" Then
                            Dim cellTest3 As String = Trim(DOC2.getcellbyposition(0, MaLigne + 1 + FinTableau1).String) & Trim(DOC2.getcellbyposition(1, MaLigne + 1 + FinTableau1).String) & Trim(DOC2.getcellbyposition(2, MaLigne + 1 + FinTableau1).String) & Trim(DOC2.getcellbyposition(3, MaLigne + 1 + FinTableau1).String) & Trim(DOC2.getcellbyposition(4, MaLigne + 1 + FinTableau1).String) & Trim(DOC2.getcellbyposition(5, MaLigne + 1 + FinTableau1).String) & Trim(DOC2.getcellbyposition(6, MaLigne + 1 + FinTableau1).String) & Trim(DOC2.getcellbyposition(7, MaLigne + 1 + FinTableau1).String)
                            If cellTest3 = "" Then
                                Dim cellTest4 As String = Trim(DOC2.getcellbyposition(0, MaLigne + 2 + FinTableau1).String) & Trim(DOC2.getcellbyposition(1, MaLigne + 2 + FinTableau1).String) & Trim(DOC2.getcellbyposition(2, MaLigne + 2 + FinTableau1).String) & Trim(DOC2.getcellbyposition(3, MaLigne + 2 + FinTableau1).String) & Trim(DOC2.getcellbyposition(4, MaLigne + 2 + FinTableau1).String) & Trim(DOC2.getcellbyposition(5, MaLigne + 2 + FinTableau1).String) & Trim(DOC2.getcellbyposition(6, MaLigne + 2 + FinTableau1).String) & Trim(DOC2.getcellbyposition(7, MaLigne + 2 + FinTableau1).String)
                                If cellTest4 = "" Then
                                    DerniereLigne = MaLigne + FinTableau1
                                    Exit While
                                End If
                            End If
                        End If
                    End If
                    MaLigne = MaLigne + 1
                End While

                'on se met à la ligne 2
                MaLigne = 2
                ' Imports one sheet row per pass. With the example above, MaLigne runs from 2 to
                ' 11 (sheet rows 1 to 10), and the loop stops at 12 because 12 + 0 >=
                ' DerniereLigne.
                While True
                    If MaLigne + FinTableau1 >= DerniereLigne Then
                        Exit While
                    End If
                    ' When the category combo Tag is "0" or STATUTLICENCE is 1, the import stops
                    ' as soon as the table holds more than 60 records, whatever the user answers.
                    ' The message reports MaLigne - 2, the rows imported before this one.
                    If ComboBoxCategorie.Tag = "0" Or STATUTLICENCE = 1 Then 'ver éval
                        Dim countfiche As Integer = MonnaieTableAdapter.CountDeMonnaie()
                        If countfiche > 60 Then
                            Dim MsgAnswer As String = MsgBox("Cette version d'évaluation est limitée en nombre de fiches." & vbCrLf & "Seules les" & Str(MaLigne - 2) & " première(s) ligne(s) du fichier ont été importées" & vbCrLf & "Pour enlever cette limitation, vous devez acheter la version complète (nombre de fiches illimité)." & vbCrLf & "Désirez vous acheter la version complète maintenant ?", vbYesNo, "Version d'évaluation")
                            If MsgAnswer = vbYes Then
                                My.Forms.Commander.ShowDialog()
                                Exit While
                            Else
                                Exit While
                            End If
                        End If
                    End If

                    ' Re-sorts the grid ascending on the Num column before each row is read.
                    MonnaieDataGridView.Sort(Num, System.ComponentModel.ListSortDirection.Ascending)


                    ' With STATUTLICENCE = 3, the import stops once the table holds more than 109
                    ' records, unless vval() returns True or VCOMP is set. Showmsgpi is called
                    ' before leaving.
                    If STATUTLICENCE = 3 Then
                        Dim countfiche As Integer = MonnaieTableAdapter.CountDeMonnaie()
                        If countfiche > 109 Then 'limite de l'une page
                            If vval() = False Then
                                If Not VCOMP Then
                                    Call Showmsgpi()
                                    Exit While
                                End If
                            End If
                        End If
                    End If

                    ' Computed before MaLigne is advanced further down, so the first data row gets
                    ' Numic + 1.
                    linesimport = Numic + (MaLigne - 1)

                    If partic1 > 0 Then titre1 = Trim(DOC2.getcellbyposition(partic1 - 1, MaLigne - 1 + FinTableau1).String)
                    'rtrim = retirer les espace à droite, trim = retirer espace à droite et à gauche
                    If partic1 > 0 Then titre1 = Microsoft.VisualBasic.Mid(titre1, 1, TextBoxParticularite.MaxLength)

                    ' Lookup values (pays, statut, thème, qualité, époque, série, mode
                    ' d'impression) go through RemplacerCrochet and lose every "^" before being
                    ' cut to their control's length. The same cleaned text is then used both for
                    ' the lookup table and for the record.
                    If pays1 > 0 Then mypays = Trim(DOC2.getcellbyposition(pays1 - 1, MaLigne - 1 + FinTableau1).String)
                    If pays1 > 0 Then mypays = RemplacerCrochet(mypays)
                    If pays1 > 0 Then mypays = Replace(mypays, "^", "")
                    If pays1 > 0 Then mypays = Microsoft.VisualBasic.Mid(mypays, 1, PaysComboBox.MaxLength)

                    If cat1 > 0 Then mycategorie = Trim(DOC2.getcellbyposition(cat1 - 1, MaLigne - 1 + FinTableau1).String)
                    If cat1 > 0 Then mycategorie = RemplacerCrochet(mycategorie)
                    If cat1 > 0 Then mycategorie = Replace(mycategorie, "^", "")
                    If cat1 > 0 Then mycategorie = Microsoft.VisualBasic.Mid(mycategorie, 1, ComboBoxCategorie.MaxLength)

                    If theme1 > 0 Then mymat = Trim(DOC2.getcellbyposition(theme1 - 1, MaLigne - 1 + FinTableau1).String)
                    If theme1 > 0 Then mymat = RemplacerCrochet(mymat)
                    If theme1 > 0 Then mymat = Replace(mymat, "^", "")
                    If theme1 > 0 Then mymat = Microsoft.VisualBasic.Mid(mymat, 1, MatièreComboBox.MaxLength)

                    If qualite1 > 0 Then myetat = Trim(DOC2.getcellbyposition(qualite1 - 1, MaLigne - 1 + FinTableau1).String)
                    If qualite1 > 0 Then myetat = RemplacerCrochet(myetat)
                    If qualite1 > 0 Then myetat = Replace(myetat, "^", "")
                    If qualite1 > 0 Then myetat = Microsoft.VisualBasic.Mid(myetat, 1, ComboBoxEtat.MaxLength)

                    ' Free-text fields skip the bracket and "^" cleanup; they are only trimmed and
                    ' cut to the MaxLength of the control paired with them here.
                    If comment1 > 0 Then titre2 = Trim(DOC2.getcellbyposition(comment1 - 1, MaLigne - 1 + FinTableau1).String)
                    If comment1 > 0 Then titre2 = Microsoft.VisualBasic.Mid(titre2, 1, NotesTextBox.MaxLength)

                    If ref1 > 0 Then myref = Trim(DOC2.getcellbyposition(ref1 - 1, MaLigne - 1 + FinTableau1).String)
                    If ref1 > 0 Then myref = Microsoft.VisualBasic.Mid(myref, 1, txtboxNbTirages.MaxLength)

                    If valeurfaciale1 > 0 Then myvaleurfaciale = Trim(DOC2.getcellbyposition(valeurfaciale1 - 1, MaLigne - 1 + FinTableau1).String)
                    If valeurfaciale1 > 0 Then myvaleurfaciale = Microsoft.VisualBasic.Mid(myvaleurfaciale, 1, Valeur_facialeTextBox.MaxLength)

                    If epoq1 > 0 Then myepoque = Trim(DOC2.getcellbyposition(epoq1 - 1, MaLigne - 1 + FinTableau1).String)
                    If epoq1 > 0 Then myepoque = RemplacerCrochet(myepoque)
                    If epoq1 > 0 Then myepoque = Replace(myepoque, "^", "")
                    ' myepoque is cut to CouleurComboBox.MaxLength and later checked against the
                    ' Couleur table. Each value is truncated by the control it is paired with
                    ' here, not by the control its name suggests.
                    If epoq1 > 0 Then myepoque = Microsoft.VisualBasic.Mid(myepoque, 1, CouleurComboBox.MaxLength)

                    If couleur1 > 0 Then mycolor = Trim(DOC2.getcellbyposition(couleur1 - 1, MaLigne - 1 + FinTableau1).String)
                    If couleur1 > 0 Then mycolor = Microsoft.VisualBasic.Mid(mycolor, 1, TxtboxDiametre.MaxLength)

                    If album1 > 0 Then mydiam = Trim(DOC2.getcellbyposition(album1 - 1, MaLigne - 1 + FinTableau1).String)
                    If album1 > 0 Then mydiam = Microsoft.VisualBasic.Mid(mydiam, 1, TextBoxClasseur.MaxLength)

                    If poid1 > 0 Then mypoid = Trim(DOC2.getcellbyposition(poid1 - 1, MaLigne - 1 + FinTableau1).String)
                    If poid1 > 0 Then mypoid = Microsoft.VisualBasic.Mid(mypoid, 1, txtboxPoid.MaxLength)

                    If annee1 > 0 Then myannee = Trim(DOC2.getcellbyposition(annee1 - 1, MaLigne - 1 + FinTableau1).String)
                    If annee1 > 0 Then myannee = Microsoft.VisualBasic.Mid(myannee, 1, AnnéeTextBox.MaxLength)

                    If lien1 > 0 Then mylink = Trim(DOC2.getcellbyposition(lien1 - 1, MaLigne - 1 + FinTableau1).String)
                    If lien1 > 0 Then mylink = Microsoft.VisualBasic.Mid(mylink, 1, TextBoxLien.MaxLength)

                    If series1 > 0 Then myseries = Trim(DOC2.getcellbyposition(series1 - 1, MaLigne - 1 + FinTableau1).String)
                    If series1 > 0 Then myseries = RemplacerCrochet(myseries)
                    If series1 > 0 Then myseries = Replace(myseries, "^", "")
                    If series1 > 0 Then myseries = Microsoft.VisualBasic.Mid(myseries, 1, ComboSerie.MaxLength)

                    If graveur1 > 0 Then myalbum = Trim(DOC2.getcellbyposition(graveur1 - 1, MaLigne - 1 + FinTableau1).String)
                    If graveur1 > 0 Then myalbum = Microsoft.VisualBasic.Mid(myalbum, 1, TextBoxGraveur.MaxLength)

                    If modeimp1 > 0 Then mymodimp = Trim(DOC2.getcellbyposition(modeimp1 - 1, MaLigne - 1 + FinTableau1).String)
                    If modeimp1 > 0 Then mymodimp = RemplacerCrochet(mymodimp)
                    If modeimp1 > 0 Then mymodimp = Replace(mymodimp, "^", "")
                    If modeimp1 > 0 Then mymodimp = Microsoft.VisualBasic.Mid(mymodimp, 1, DevisesComboBox.MaxLength)

                    ' Ratings and prices stay text and are cut to a fixed 10 characters, whatever
                    ' their format.
                    If cotenf1 > 0 Then mycotenf = Trim(DOC2.getcellbyposition(cotenf1 - 1, MaLigne - 1 + FinTableau1).String)
                    If cotenf1 > 0 Then mycotenf = Microsoft.VisualBasic.Mid(mycotenf, 1, 10)

                    If cotencf1 > 0 Then mycotencf = Trim(DOC2.getcellbyposition(cotencf1 - 1, MaLigne - 1 + FinTableau1).String)
                    If cotencf1 > 0 Then mycotencf = Microsoft.VisualBasic.Mid(mycotencf, 1, 10)

                    If coteob1 > 0 Then mycoteob = Trim(DOC2.getcellbyposition(coteob1 - 1, MaLigne - 1 + FinTableau1).String)
                    If coteob1 > 0 Then mycoteob = Microsoft.VisualBasic.Mid(mycoteob, 1, 10)

                    If prixnf1 > 0 Then myprixnf = Trim(DOC2.getcellbyposition(prixnf1 - 1, MaLigne - 1 + FinTableau1).String)
                    If prixnf1 > 0 Then myprixnf = Microsoft.VisualBasic.Mid(myprixnf, 1, 10)

                    If prixncf1 > 0 Then myprixncf = Trim(DOC2.getcellbyposition(prixncf1 - 1, MaLigne - 1 + FinTableau1).String)
                    If prixncf1 > 0 Then myprixncf = Microsoft.VisualBasic.Mid(myprixncf, 1, 10)

                    If prixob1 > 0 Then myprixob = Trim(DOC2.getcellbyposition(prixob1 - 1, MaLigne - 1 + FinTableau1).String)
                    If prixob1 > 0 Then myprixob = Microsoft.VisualBasic.Mid(myprixob, 1, 10)

                    ' Val reads the leading number of the cell text, so "4 pcs" gives 4, while an
                    ' empty cell or text without a leading number gives 0.
                    If qtnf1 > 0 Then myqt = Val(DOC2.getcellbyposition(qtnf1 - 1, MaLigne - 1 + FinTableau1).String)
                    If qtncf1 > 0 Then myqt2 = Val(DOC2.getcellbyposition(qtncf1 - 1, MaLigne - 1 + FinTableau1).String)
                    If qtob1 > 0 Then myqt3 = Val(DOC2.getcellbyposition(qtob1 - 1, MaLigne - 1 + FinTableau1).String)

                    'PAGE
                    If page1 > 0 Then mypage = Trim(DOC2.getcellbyposition(page1 - 1, MaLigne - 1 + FinTableau1).String)
                    If page1 > 0 Then mypage = Microsoft.VisualBasic.Mid(mypage, 1, TxtBoxPage.MaxLength)

                    'RANGEE
                    If rangee1 > 0 Then myrangee = Trim(DOC2.getcellbyposition(rangee1 - 1, MaLigne - 1 + FinTableau1).String)
                    If rangee1 > 0 Then myrangee = Microsoft.VisualBasic.Mid(myrangee, 1, txtboxRangee.MaxLength)

                    'POSITION
                    If position1 > 0 Then myposition = Trim(DOC2.getcellbyposition(position1 - 1, MaLigne - 1 + FinTableau1).String)
                    If position1 > 0 Then myposition = Microsoft.VisualBasic.Mid(myposition, 1, txtBoxPosition.MaxLength)

                    ' Doublon and possession become "1" only for "oui" in any case after trimming;
                    ' any other text gives "0". The result is turned into an integer with CInt at
                    ' insert time.
                    If doublon1 > 0 Then mydoublon = LCase(Trim(DOC2.getcellbyposition(doublon1 - 1, MaLigne - 1 + FinTableau1).String))
                    If doublon1 > 0 Then
                        If mydoublon = "oui" Then
                            mydoublon = "1"
                        Else
                            mydoublon = "0"
                        End If
                    End If

                    If possession1 > 0 Then mypossession = LCase(Trim(DOC2.getcellbyposition(possession1 - 1, MaLigne - 1 + FinTableau1).String))
                    If possession1 > 0 Then
                        If mypossession = "oui" Then
                            mypossession = "1"
                        Else
                            mypossession = "0"
                        End If
                    End If

                    ' An empty or unparsable date makes Convert.ToDateTime throw, and titre3 is
                    ' then set to Nothing. Visual Basic compares Nothing equal to "", so the row
                    ' goes through the insert without date. A parsed date is stored in titre3 in
                    ' its text form.
                    If date1 > 0 Then
                        Try
                            titre3 = Convert.ToDateTime(Trim(DOC2.getcellbyposition(date1 - 1, MaLigne - 1 + FinTableau1).String))
                        Catch ex As Exception
                            titre3 = Nothing
                        End Try
                    End If

                    '-----------------------------------------------------------------------------
                    'injecter les nouvelles categories dans les tables secondaires

                    CMD.Connection = XLS
                    ' The same command object serves every lookup of every row; its parameter list
                    ' is cleared before each lookup.
                    CMD.CommandType = CommandType.Text

                    'enregistrer les nouveaux pays
                    Try
                        ' Lookup pattern repeated for each table: a SELECT with the value as its
                        ' only LIKE parameter, then, if no row comes back, an INSERT that reuses
                        ' the same positional parameter. The reader is closed before
                        ' ExecuteNonQuery so the connection has no open reader when the insert
                        ' runs. Errors are swallowed per table, so one failing lookup does not
                        ' stop the others or the row insert.
                        If mypays <> "" Then
                            CMD.Parameters.Clear()
                            CMD.Parameters.AddWithValue("@valeur", mypays)
                            CMD.CommandText = "SELECT * FROM Pays where Pays like ?;"
                            lecteur = CMD.ExecuteReader
                            If lecteur.HasRows = False Then
                                ErrDoublonpays = True
                                lecteur.Close()
                                CMD.CommandText = "INSERT INTO Pays (Pays) VALUES (?)"
                                CMD.ExecuteNonQuery()
                            Else
                                lecteur.Close()
                            End If
                        End If
                    Catch ex As Exception
                    End Try

                    'enregistrer les nouveaux categorie
                    Try
                        If mycategorie <> "" Then
                            CMD.Parameters.Clear()
                            CMD.Parameters.AddWithValue("@valeur", mycategorie)
                            CMD.CommandText = "SELECT * FROM Categorie where Categorie like ?;"
                            lecteur = CMD.ExecuteReader
                            If lecteur.HasRows = False Then
                                ErrDoublonstat = True
                                lecteur.Close()
                                CMD.CommandText = "INSERT INTO Categorie (Categorie) VALUES (?)"
                                CMD.ExecuteNonQuery()
                            Else
                                lecteur.Close()
                            End If
                        End If
                    Catch ex As Exception
                    End Try

                    'enregistrer les nouveaux theme
                    Try
                        If mymat <> "" Then
                            CMD.Parameters.Clear()
                            CMD.Parameters.AddWithValue("@valeur", mymat)
                            ' Thème values are checked and added in the Matière table.
                            CMD.CommandText = "SELECT * FROM Matière where Matière like ?;"
                            lecteur = CMD.ExecuteReader
                            If lecteur.HasRows = False Then
                                ErrDoublontheme = True
                                lecteur.Close()
                                CMD.CommandText = "INSERT INTO Matière (Matière) VALUES (?)"
                                CMD.ExecuteNonQuery()
                            Else
                                lecteur.Close()
                            End If
                        End If
                    Catch ex As Exception
                    End Try

                    'enregistrer les nouveaux qualite
                    Try
                        If myetat <> "" Then
                            CMD.Parameters.Clear()
                            CMD.Parameters.AddWithValue("@valeur", myetat)
                            ' Qualité values are checked and added in the Etat table.
                            CMD.CommandText = "SELECT * FROM Etat where Etat like ?;"
                            lecteur = CMD.ExecuteReader
                            If lecteur.HasRows = False Then
                                ErrDoublonqualite = True
                                lecteur.Close()
                                CMD.CommandText = "INSERT INTO Etat (Etat) VALUES (?)"
                                CMD.ExecuteNonQuery()
                            Else
                                lecteur.Close()
                            End If
                        End If
                    Catch ex As Exception
                    End Try

                    'enregistrer les nouveaux type de poste
                    Try
                        If myepoque <> "" Then
                            CMD.Parameters.Clear()
                            CMD.Parameters.AddWithValue("@valeur", myepoque)
                            ' Époque values are checked and added in the Couleur table.
                            CMD.CommandText = "SELECT * FROM Couleur where Couleur like ?;"
                            lecteur = CMD.ExecuteReader
                            If lecteur.HasRows = False Then
                                ErrDoublonepoque = True
                                lecteur.Close()
                                CMD.CommandText = "INSERT INTO Couleur (Couleur) VALUES (?)"
                                CMD.ExecuteNonQuery()
                            Else
                                lecteur.Close()
                            End If
                        End If
                    Catch ex As Exception
                    End Try

                    'enregistrer les nouvelles series
                    Try
                        If myseries <> "" Then
                            CMD.Parameters.Clear()
                            CMD.Parameters.AddWithValue("@valeur", myseries)
                            CMD.CommandText = "SELECT * FROM Serie where Serie like ?;"
                            lecteur = CMD.ExecuteReader
                            If lecteur.HasRows = False Then
                                ErrDoublonserie = True
                                lecteur.Close()
                                CMD.CommandText = "INSERT INTO Serie (Serie) VALUES (?)"
                                CMD.ExecuteNonQuery()
                            Else
                                lecteur.Close()
                            End If
                        End If
                    Catch ex As Exception
                    End Try

                    'enregistrer les nouveaux mode d'impression
                    Try
                        If mymodimp <> "" Then
                            CMD.Parameters.Clear()
                            CMD.Parameters.AddWithValue("@valeur", mymodimp)
                            ' Mode d'impression values are checked and added in the Devises table.
                            CMD.CommandText = "SELECT * FROM Devises where Devises like ?;"
                            lecteur = CMD.ExecuteReader
                            If lecteur.HasRows = False Then
                                ErrDoublonmodeimp = True
                                lecteur.Close()
                                CMD.CommandText = "INSERT INTO Devises (Devises) VALUES (?)"
                                CMD.ExecuteNonQuery()
                            Else
                                lecteur.Close()
                            End If
                        End If
                    Catch ex As Exception
                    End Try

                    ' MaLigne is advanced before the progress update and the insert. The total is
                    ' DerniereLigne - FinTableau1 - 2, the number of data rows: with 12 - 0 - 2 =
                    ' 10, the bar shows 10 % after the first row.
                    MaLigne = MaLigne + 1
                    My.Forms.ProgressionImport.Show()
                    My.Forms.ProgressionImport.ProgressBar1.Value = CInt(((MaLigne - 2) / (DerniereLigne - FinTableau1 - 2)) * 100)
                    My.Forms.ProgressionImport.Lb.Text = Trim((MaLigne - 2).ToString) & " lignes importées sur " & (DerniereLigne - FinTableau1 - 2).ToString
                    My.Forms.ProgressionImport.LabelPourcent.Text = Math.Round(((MaLigne - 2) / (DerniereLigne - FinTableau1 - 2)) * 100).ToString & " %"
                    My.Forms.ProgressionImport.Select()
                    My.Forms.ProgressionImport.Refresh()

                    'si la date n'est pas valide la considérer comme pas défini et ajoutée sans la date
                    Try
                        ' Both inserts take linesimport and NOM_COLLEC_COURANTE first and the same
                        ' field values; they differ only by the date argument.
                        If titre3 <> "" Then
                            MonnaieTableAdapter.InsertDepuisExcel_1(linesimport, NOM_COLLEC_COURANTE, titre1, mypays, mycategorie, mymat, myetat, titre2, myref, myvaleurfaciale, myepoque, mycolor, mydiam, titre3, mypoid, myannee, mylink, myseries, myalbum, mymodimp, mycotenf, mycotencf, mycoteob, myprixnf, myprixncf, myprixob, myqt, myqt2, myqt3, mypage, myrangee, myposition, CInt(mypossession), CInt(mydoublon))
                        Else
                            MonnaieTableAdapter.InsertDepuisExcel_2SansDate(linesimport, NOM_COLLEC_COURANTE, titre1, mypays, mycategorie, mymat, myetat, titre2, myref, myvaleurfaciale, myepoque, mycolor, mydiam, mypoid, myannee, mylink, myseries, myalbum, mymodimp, mycotenf, mycotencf, mycoteob, myprixnf, myprixncf, myprixob, myqt, myqt2, myqt3, mypage, myrangee, myposition, CInt(mypossession), CInt(mydoublon))
                        End If
                    Catch ex As Exception
                        ' A failed insert is counted and PasserCommentaireEn4000 is called, and
                        ' the loop goes on with the next row.
                        lignesEchouees = lignesEchouees + 1
                        Call PasserCommentaireEn4000()
                    End Try

                End While
            Else
                ' Shown when neither candidate header row matched any known title, so no row is
                ' read.
                MsgBox("Le fichier ne contient aucune colonne à importer." & vbCrLf & vbCrLf & "-Le tableau doit contenir au moins une colonne ayant pour titre" & vbCrLf & "DESIGNATION, PAYS, STATUT,THEME, QUALITE, REFERENCE, VALEUR FACIALE ou COMMENTAIRE" & vbCrLf & vbCrLf & "-L'entête (titres des colonnes) doit obligatoirement être située sur la toute première ligne du tableau.")
            End If

            ' The progress window and the hidden document are closed before the lookup lists are
            ' refreshed.
            My.Forms.ProgressionImport.Close()
            appOpenOffice.close(True)

            'mise à jour des tables secondaires
            'mettre à jour table pays
            If ErrDoublonpays = True Then
                ' Each list is refreshed only if its flag was set during the import.
                RafraichirListePays()
            End If

            'mettre à jour table statut
            If ErrDoublonstat = True Then
                RafraichirListeStatut()
            End If

            'mettre à jour table theme
            If ErrDoublontheme = True Then
                RafraichirListeTheme()
            End If

            'mettre à jour table qualite
            If ErrDoublonqualite = True Then
                RafraichirListeQualite()
            End If

            'mettre à jour table type de poste
            If ErrDoublonepoque = True Then
                RafraichirListeTypePoste()
            End If

            'mettre à jour table serie
            If ErrDoublonserie = True Then
                RafraichirListeSerie()
            End If

            'mettre à jour table mode d'impression
            If ErrDoublonmodeimp = True Then
                RafraichirModeImp()
            End If

            Try
                ' Reloads the collection's records into the dataset. Errors here are ignored so
                ' the result message can still appear.
                Me.MonnaieTableAdapter.FillByCOLLECTYPE(Me.MonnaieDBDataSet.Monnaie, NOM_COLLEC_COURANTE)
                MonnaieTableAdapter.Dispose()

            Catch ex As Exception
            End Try

            ' Successful rows are the processed rows minus the failures; stopping at MaLigne = 12
            ' with one failed insert gives 12 - 2 - 1 = 9. When nothing succeeded, AfficherTout is
            ' not called and no message appears.
            If MaLigne - 2 - lignesEchouees > 0 Then
                Call AfficherTout(True)
                'rafraichir la liste de monnaie
                MsgBox(Str(MaLigne - 2 - lignesEchouees) & " ligne(s) importée(s) avec succès")
            End If
        End If
        ' Reached both after a cancelled dialog and after a finished import.
        XLS.Close()
    End Sub

End Class
