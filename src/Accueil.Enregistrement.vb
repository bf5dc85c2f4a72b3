' Saves the current coin record of the Accueil form and keeps its totals and lookup lists in step
' with it. SaveEnregistrement first passes each combo's typed value to the matching
' MettreAjourTable function. That function inserts the value into its lookup table when absent and
' refills the dataset table. SaveEnregistrement may then run Controle_Integrite, which queries the
' Monnaie table directly through Presence_Lignes_Vides and Presence_Doublons and, on a problem,
' repairs it and ends the process. The grid's edits are then written through MonnaieTableAdapter,
' after which maj_total recomputes the status-bar figures from the grid cells. Form-level flags
' such as SAVE_IMAGE, LIAISON_IMAGE, DEMARRAGE and ERRORACCESCONCURENTIEL carry state between
' these steps and other code of the form.
Imports System.Data.OleDb
Imports System.Drawing.Imaging
Imports System.Drawing.Printing
Imports System.Net.Mail
Imports System.Security.Principal
Imports System.Windows.Forms.VisualStyles
Imports Microsoft.Office.Interop
Imports Microsoft.Web.WebView2.Core
Imports Microsoft.Web.WebView2.WinForms

Partial Public Class Accueil
    Inherits Form

    ''' <summary>
    ''' Recomputes the status-bar figures from the grid, not the database. For each row whose cell 1
    ''' equals 1, each of three counts (cells 26, 29, 32) is multiplied by its own pair of unit
    ''' columns (24/25, 27/28, 30/31) and summed into two totals. Example: cells 26=2, 24=3.5, 29=1,
    ''' 27=10, 32=0 add 2×3.5 + 1×10 = 17 to the first total. An exception while testing a row skips
    ''' that row. Each cell read has its own Try, so one bad cell does not stop the other reads.
    ''' </summary>
    Public Sub maj_total()
        Dim montant_total_ef As Double = 0
        Dim montant_total_if As Double = 0

        Dim nb_ef As Integer = 0
        Dim achat_unitaire_ef As Double = 0
        Dim achat_unitaire_if As Double = 0

        Dim nb_if As Integer = 0
        Dim estimation_unitaire_ef As Double = 0
        Dim estimation_unitaire_if As Double = 0

        Dim nb_rev As Integer = 0
        Dim revendication_unitaire_ef As Double = 0
        Dim revendication_unitaire_if As Double = 0

        Dim nb_total_possede As Double = 0
        ' Mono's grid shows a record just added or saved twice until it reads the list again.
        If MonnaieDataGridView.RowCount > MonnaieBindingSource.Count Then RelireGrille()
        ' Counts every grid row whatever its cell 1 value. It is shown as the record count and
        ' compared below with the collection's stored count.
        Dim nb_total_fiche As Integer = MonnaieDataGridView.RowCount
        Dim i As Integer

        Dim valeur_seuil_collection As String


        For i = 0 To nb_total_fiche - 1
            Try
                ' Only rows whose cell 1 equals 1 add to the amounts and to the owned count; the
                ' other rows still count in nb_total_fiche.
                If MonnaieDataGridView.Rows(i).Cells(1).Value = 1 Then

                    Try
                        ' Val reads the leading number and uses a period as the decimal separator:
                        ' an amount's comma is read as one, so "12.50" and "12,50" give 12.5.
                        nb_ef = Val(MonnaieDataGridView.Rows(i).Cells(26).Value.ToString)
                    Catch ex As Exception

                    End Try
                    Try
                        achat_unitaire_ef = Val(MonnaieDataGridView.Rows(i).Cells(24).Value.ToString.Replace(",", "."))
                    Catch ex As Exception

                    End Try
                    Try
                        achat_unitaire_if = Val(MonnaieDataGridView.Rows(i).Cells(25).Value.ToString.Replace(",", "."))
                    Catch ex As Exception

                    End Try

                    Try
                        nb_if = Val(MonnaieDataGridView.Rows(i).Cells(29).Value.ToString)
                    Catch ex As Exception

                    End Try
                    Try
                        estimation_unitaire_ef = Val(MonnaieDataGridView.Rows(i).Cells(27).Value.ToString.Replace(",", "."))
                    Catch ex As Exception

                    End Try
                    Try
                        estimation_unitaire_if = Val(MonnaieDataGridView.Rows(i).Cells(28).Value.ToString.Replace(",", "."))
                    Catch ex As Exception

                    End Try

                    Try
                        nb_rev = Val(MonnaieDataGridView.Rows(i).Cells(32).Value.ToString)
                    Catch ex As Exception

                    End Try
                    Try
                        revendication_unitaire_ef = Val(MonnaieDataGridView.Rows(i).Cells(30).Value.ToString.Replace(",", "."))
                    Catch ex As Exception

                    End Try
                    Try
                        revendication_unitaire_if = Val(MonnaieDataGridView.Rows(i).Cells(31).Value.ToString.Replace(",", "."))
                    Catch ex As Exception

                    End Try

                    ' Each count goes with the unit value of the same kind. The _ef columns (24,
                    ' 27, 30) feed the first total and the _if columns (25, 28, 31) the second,
                    ' while nb_total_possede adds up the three counts of every counted row.
                    montant_total_ef = montant_total_ef + (nb_ef * achat_unitaire_ef) + (nb_if * estimation_unitaire_ef) + (nb_rev * revendication_unitaire_ef)
                    montant_total_if = montant_total_if + (nb_ef * achat_unitaire_if) + (nb_if * estimation_unitaire_if) + (nb_rev * revendication_unitaire_if)
                    nb_total_possede = nb_ef + nb_if + nb_rev + nb_total_possede

                End If
            Catch ex As Exception

            End Try

        Next

        ' Int floors, so this truncates to two decimals rather than rounding: 12.349 becomes
        ' 1234.9, then 1234, then 12.34.
        montant_total_ef = Int(montant_total_ef * 100) / 100
        montant_total_if = Int(montant_total_if * 100) / 100

        Try
            ToolStripTbTotalCollection.Text = montant_total_ef.ToString + " " + SYMBOLE_DEVISE
            ToolStripPrixTotal.Text = montant_total_if.ToString + " " + SYMBOLE_DEVISE
            ToolStripNbTotal.Text = nb_total_fiche.ToString
            ToolStripNbPossede.Text = nb_total_possede.ToString
        Catch ex As Exception

        End Try

        ' Starts as the string "0", so a failed count query leaves the label hidden because no row
        ' count is below zero. The count comes back through Val as a number held in this String,
        ' and the comparison below converts it back to a number.
        valeur_seuil_collection = "0"
        Try
            valeur_seuil_collection = Val(MonnaieTableAdapter.CountCollecType(NOM_COLLEC_COURANTE))
        Catch ex As Exception

        End Try
        ' LabelAfficherTout is shown only when the grid holds fewer rows than CountCollecType
        ' reports for NOM_COLLEC_COURANTE, for example 40 rows against 120 stored.
        If nb_total_fiche < valeur_seuil_collection Then

            LabelAfficherTout.Visible = True
        Else
            LabelAfficherTout.Visible = False
        End If


    End Sub


    ''' <summary>
    ''' Commits the form's current edits in order: lookup values first, then an integrity check,
    ''' then the grid's DataTable through MonnaieTableAdapter, then the totals and the collection
    ''' sequence. The lookup inserts and their refills therefore happen before the record is
    ''' written. An error from Update skips maj_total and the sequence update, but not the restoring
    ''' of the image binding.
    ''' </summary>
    Public Sub SaveEnregistrement()

        Dim valEnc As String
        Dim VisibiliteDevise As Boolean = False
        Dim VisibiliteSerie As Boolean = False
        Dim VisibilitePays As Boolean = False
        Dim VisibiliteCouleur As Boolean = False
        Dim VisibiliteCategorie As Boolean = False
        Dim VisibiliteMatière As Boolean = False
        Dim VisibiliteEtat As Boolean = False
        Dim NonTrie_Grille As Boolean
        Reparation_Images()
        ' Assigning a space and then clearing it leaves the box empty as it was, while its Text is
        ' still set twice and so raises TextChanged twice. The Try keeps an error from that
        ' handling from stopping the save.
        If txtboxNbTirages.Text.Length = 0 Then

            Try
                txtboxNbTirages.Text = " "
                txtboxNbTirages.Text = ""
            Catch ex As Exception
            End Try

        End If

        If TextBoxParticularite.Text.Length = 0 Then

            Try
                TextBoxParticularite.Text = " "
                TextBoxParticularite.Text = ""
            Catch ex As Exception
            End Try

        End If

        ' A hidden combo is made visible for the time of its step, and its flag records this so it
        ' is hidden again afterwards. The six other combos below follow the same pattern.
        If Not (DevisesComboBox.Visible) Then
            DevisesComboBox.Visible = True
            VisibiliteDevise = True
        End If
        valEnc = DevisesComboBox.Text
        If valEnc <> "" Then
            ' MettreAjourTableDevise returns True only when it inserted a new value and refilled
            ' the dataset's Devises table, and the text read before that refill is then written
            ' back. An empty text is never offered for insertion.
            If MettreAjourTableDevise(valEnc) Then DevisesComboBox.Text = valEnc
        End If
        If VisibiliteDevise Then DevisesComboBox.Visible = False

        If Not (ComboSerie.Visible) Then
            ComboSerie.Visible = True
            VisibiliteSerie = True
        End If
        valEnc = ComboSerie.Text
        If valEnc <> "" Then
            If MettreAjourTableSerie(valEnc) Then ComboSerie.Text = valEnc
        End If
        If VisibiliteSerie Then ComboSerie.Visible = False

        If Not (PaysComboBox.Visible) Then
            PaysComboBox.Visible = True
            VisibilitePays = True
        End If
        valEnc = PaysComboBox.Text
        If valEnc <> "" Then
            If MettreAjourTablePays(valEnc) Then PaysComboBox.Text = valEnc
        End If
        If VisibilitePays Then PaysComboBox.Visible = False

        If Not (CouleurComboBox.Visible) Then
            CouleurComboBox.Visible = True
            VisibiliteCouleur = True
        End If
        valEnc = CouleurComboBox.Text
        If valEnc <> "" Then
            If MettreAjourTableCouleur(valEnc) Then CouleurComboBox.Text = valEnc
        End If
        If VisibiliteCouleur Then CouleurComboBox.Visible = False

        If Not (ComboBoxCategorie.Visible) Then
            ComboBoxCategorie.Visible = True
            VisibiliteCategorie = True
        End If
        valEnc = ComboBoxCategorie.Text
        If valEnc <> "" Then
            If MettreAjourTableCategorie(valEnc) Then ComboBoxCategorie.Text = valEnc
        End If
        If VisibiliteCategorie Then ComboBoxCategorie.Visible = False

        If Not (MatièreComboBox.Visible) Then
            MatièreComboBox.Visible = True
            VisibiliteMatière = True
        End If
        valEnc = MatièreComboBox.Text
        If valEnc <> "" Then
            If MettreAjourTableMatiere(valEnc) Then MatièreComboBox.Text = valEnc
        End If
        If VisibiliteMatière Then MatièreComboBox.Visible = False

        If Not (ComboBoxEtat.Visible) Then
            ComboBoxEtat.Visible = True
            VisibiliteEtat = True
        End If
        valEnc = ComboBoxEtat.Text
        If valEnc <> "" Then
            If MettreAjourTableEtat(valEnc) Then ComboBoxEtat.Text = valEnc
        End If
        If VisibiliteEtat Then ComboBoxEtat.Visible = False

        'Contrôle de perte de lien après la première sauvegarde
        If DEMARRAGE = False Then

            ' Runs only when DEMARRAGE is False, the grid has more than one row and the first
            ' row's Num is empty. Convert.ToString turns Nothing and DBNull into "", so a missing
            ' value counts as empty. When Controle_Integrite finds a problem it ends the process
            ' itself, so nothing below runs on that path.
            If MonnaieDataGridView.RowCount > 1 Then
                If Convert.ToString(MonnaieDataGridView.Rows(0).Cells("Num").Value) = "" Then
                    If Not Controle_Integrite() Then Exit Sub

                End If
            End If

        End If

        Try
            ' SortedColumn is Nothing when the grid has no sort, which throws here and lands in
            ' the Catch. NonTrie_Grille is therefore True both for a sort on Num and for no sort,
            ' and False only for a sort on another column.
            If MonnaieDataGridView.SortedColumn.Name = "Num" Then

                NonTrie_Grille = True
            Else
                NonTrie_Grille = False
            End If
        Catch ex As Exception
            NonTrie_Grille = True

        End Try

        ' With no image save pending and the grid sorted on a column other than Num, the Avers
        ' picture binding is removed for the update. LIAISON_IMAGE marks it as gone so the block
        ' after the Try adds it back.
        If SAVE_IMAGE = False And Not NonTrie_Grille Then
            AversPictureBox.DataBindings.Clear()
            LIAISON_IMAGE = False
        End If


        Try
            ' Validate and EndEdit push the controls' pending values into the current DataRow.
            ' Update then writes only the rows the DataTable holds as changed, so without these
            ' two calls the last edits would not be saved.
            Me.Validate()
            Me.MonnaieBindingSource.EndEdit()

            Me.MonnaieTableAdapter.Update(Me.MonnaieDBDataSet.Monnaie)
            ' The totals are recomputed from the grid after the write. ScalarQuery and
            ' MettreAJourSequence then store a value for NOM_COLLEC_COURANTE in the sequence
            ' table; an exception from Update skips both calls.
            maj_total()

            Dim valeur2 As Integer = MonnaieTableAdapter.ScalarQuery(NOM_COLLEC_COURANTE)
            SequenceTableAdapter.MettreAJourSequence(valeur2, NOM_COLLEC_COURANTE)

        Catch ex As Exception

            ' Only this HResult sets ERRORACCESCONCURENTIEL. Every other save error is shown, and
            ' the binding is still restored below.
            If ex.HResult = &H80131935 Then
                ERRORACCESCONCURENTIEL = True
            Else
                MsgBox("La fiche n'a pas pu être enregistrée : " & ex.Message, MsgBoxStyle.Exclamation, Text)
            End If


        End Try
        ' Re-adds the picture binding whenever it is marked as missing, whether it was removed
        ' above or earlier. The True argument enables formatting so the Avers column value can be
        ' converted to an Image.
        If LIAISON_IMAGE = False Then

            AversPictureBox.DataBindings.Add(New Binding("Image", MonnaieBindingSource, "Avers", True))
            LIAISON_IMAGE = True
        End If

        ' The pending-image flag is cleared after every save attempt, whether it succeeded or
        ' failed.
        SAVE_IMAGE = False

    End Sub

    ''' <summary>
    ''' Checks the Monnaie table for rows with no Seq and for a Seq repeated within one COL_TYPE,
    ''' and reports the result through EnvoyerPHP2 either way. With no problem it returns True. With
    ''' a problem it repairs the table, informs the user, sets RESTAURE_EXIT, closes the form and
    ''' stops the process with End, so the prepared False is never returned.
    ''' </summary>
    Public Function Controle_Integrite() As Boolean

        Dim Resultat As Boolean = True
        Dim PresenceLignesVides, PresenceDoublons As Boolean


        PresenceLignesVides = Presence_Lignes_Vides()
        PresenceDoublons = Presence_Doublons()

        If PresenceLignesVides = True Or PresenceDoublons = True Then


            ' The report carries both flags and the grid's row count, for example
            ' "LigneVides:True|Doublons: False|Nb_fiches_grille:42".
            EnvoyerPHP2("PB_INTEGRITE_REDEMARRAGE", "LigneVides:" + PresenceLignesVides.ToString + "|" + "Doublons: " + PresenceDoublons.ToString + "|" + "Nb_fiches_grille:" + MonnaieDataGridView.RowCount.ToString)
            Resultat = False

            Dim NbreCheckNumeros As Integer = 0
            If PresenceDoublons = True Then
                ' The record count is fetched only when duplicates exist, and the call is retried
                ' once if the first attempt throws. The count decides below whether the progress
                ' form is shown.
                Try
                    NbreCheckNumeros = MonnaieTableAdapter.CountDeMonnaie
                Catch ex As Exception

                    NbreCheckNumeros = MonnaieTableAdapter.CountDeMonnaie
                End Try
            End If

            MsgBox("Le logiciel a rencontré une erreur, et va réparer automatiquement les données", MsgBoxStyle.Critical, Title:="Redemarrage nécessaire")

            ' Empty rows are removed before duplicates, and DoEvents lets the form process pending
            ' messages between the two repairs.
            If PresenceLignesVides = True Then
                Suppression_Lignes_vides()
                Application.DoEvents()

            End If

            If PresenceDoublons = True Then
                ' Above 900 records the progress form is shown first, and DoEvents lets it paint
                ' before Suppression_Doublons keeps the UI thread busy. The form is closed
                ' afterwards only if it is visible.
                If NbreCheckNumeros > 900 Then

                    'Si plus de 900 données on affiche l'écran de travail en cours
                    LAB1 = "Réparation en cours"
                    LAB2 = "Veuillez patienter pendant que le système répare la base"
                    ReparationEnCours.Show()
                    Application.DoEvents()
                End If

                Suppression_Doublons()
                If ReparationEnCours.Visible Then ReparationEnCours.Close()

            End If

            MsgBox("La base de données a été réparée avec succès" & vbCrLf & "La prise en compte nécessite de fermer le logiciel", MsgBoxStyle.Information, Title:="Redemarrage nécessaire")
            RESTAURE_EXIT = True
            Me.Close()
            End

        Else

            ' No problem was found, so a report with the grid's row count is sent and True lets
            ' SaveEnregistrement go on.
            EnvoyerPHP2("FAUSSE_ALERTE_PB_INTEGRITE", MonnaieDataGridView.RowCount)
        End If

        Return Resultat

    End Function


    ''' <summary>
    ''' Asks the database directly, not the grid, how many Monnaie rows have a null Seq, and returns
    ''' True if any do. A failed query leaves the result False. Opening the connection is retried
    ''' once, and a second failure propagates to the caller.
    ''' </summary>
    Public Function Presence_Lignes_Vides() As Boolean

        Dim Result As Boolean

        'Test si la base de données contient des lignes vides
        Dim myConnection As OleDbConnection = New OleDbConnection
        myConnection.ConnectionString = CNXSTRING

        Dim myCommand1 As New OleDbCommand
        Try
            myConnection.Open()
        Catch ex As Exception

            myConnection.Open()
        End Try


        myCommand1.Connection = myConnection
        myCommand1.CommandType = CommandType.Text
        myCommand1.CommandText = "SELECT Count(*) FROM Monnaie WHERE Seq IS NULL"

        Try
            Dim Occurences As Integer = Convert.ToInt32(myCommand1.ExecuteScalar())
            myCommand1.Dispose()
            If Occurences > 0 Then
                Result = True
            End If
        Catch ex As Exception

        End Try

        myConnection.Close()

        Return Result
    End Function

    ''' <summary>
    ''' Returns True when some Seq value appears more than once within the same COL_TYPE.
    ''' ExecuteScalar reads only the first column of the first group, which is at least 2 whenever
    ''' the HAVING clause keeps a group. Convert.ToInt32 turns the Nothing of an empty result into
    ''' 0. Example: two rows with Seq 5 and COL_TYPE 'A' give a first row of (2, 5, 'A') and so
    ''' True.
    ''' </summary>
    Public Function Presence_Doublons() As Boolean

        Dim Result As Boolean 'Retourne un Booléen

        'Test si la base de données contient des doublons
        Dim myConnection As OleDbConnection = New OleDbConnection
        myConnection.ConnectionString = CNXSTRING

        Dim myCommand1 As New OleDbCommand
        Try
            myConnection.Open()
        Catch ex As Exception

            myConnection.Open()
        End Try


        myCommand1.Connection = myConnection
        myCommand1.CommandType = CommandType.Text
        ' Rows with a null COL_TYPE are left out, and COUNT(Seq) ignores null Seq values. Rows
        ' lacking Seq therefore never count as duplicates here; Presence_Lignes_Vides detects
        ' those.
        myCommand1.CommandText = "select count(Seq), Seq,COL_TYPE  FROM Monnaie WHERE COL_TYPE is not null GROUP BY Seq,COL_TYPE HAVING COUNT (Seq)>1;"

        Try
            Dim Occurences As Integer = Convert.ToInt32(myCommand1.ExecuteScalar())
            myCommand1.Dispose()
            If Occurences > 0 Then
                Result = True
            End If

        Catch ex As Exception

        End Try

        myConnection.Close()

        Return Result
    End Function

    ''' <summary>
    ''' Adds valeur to the Devises lookup table when no row matches it, then refills
    ''' MonnaieDBDataSet.Devises through DevisesTableAdapter. Returns True only after a successful
    ''' insert. An existing value or a failed insert gives False, and any other exception gives the
    ''' default Boolean return, False. The four functions after this one follow the same steps for
    ''' Pays, Couleur, Categorie and Matière.
    ''' </summary>
    Public Function MettreAjourTableDevise(valeur As String) As Boolean

        Dim connexion As OleDb.OleDbConnection
        Dim commande As OleDb.OleDbCommand
        Dim adaptateur As OleDb.OleDbDataAdapter
        Dim [structure] As DataSet
        Dim table As DataTable

        Dim dataReaderOleDb As OleDbDataReader


        Try
            connexion = New OleDbConnection
            commande = New OleDbCommand
            adaptateur = New OleDbDataAdapter
            [structure] = New DataSet


            table = New DataTable("Devises")

            [structure].Tables.Clear()
            [structure].Tables.Add(table)

            Dim ConnexionBase As String = CNXSTRING
            connexion = New OleDb.OleDbConnection(ConnexionBase)
            connexion.Open()
            commande.Connection = connexion
            ' The value is passed as a parameter to a LIKE test, so a value without pattern
            ' characters matches only equal entries.
            commande.CommandText = "SELECT * FROM Devises where Devises like ?;"
            commande.Parameters.AddWithValue("@valeur", valeur)

            dataReaderOleDb = commande.ExecuteReader

            ' When nothing matches, the connection is reopened and the same command is reused for
            ' the INSERT. Its parameter collection still holds valeur, which fills the INSERT's
            ' single placeholder.
            If Not dataReaderOleDb.HasRows Then

                'Modifier table courante
                connexion.Close()
                connexion = New OleDb.OleDbConnection(ConnexionBase)
                connexion.Open()
                commande.Connection = connexion
                commande.CommandText = "INSERT INTO Devises (Devises) VALUES (?)"

                Try
                    ' The command is set as the adapter's UpdateCommand and run straight away;
                    ' ExecuteNonQuery performs the insert at once.
                    adaptateur.UpdateCommand = commande
                    adaptateur.UpdateCommand.ExecuteNonQuery()

                Catch ex As Exception

                    dataReaderOleDb.Close()
                    connexion.Close()
                    Return False
                End Try
                dataReaderOleDb.Close()

                connexion.Close()
                ' RECHARGER_DEVISE is cleared before the refill. A failing Fill is ignored, and
                ' the function still reports the insert with True.
                RECHARGER_DEVISE = False

                Try
                    DevisesTableAdapter.Fill(Me.MonnaieDBDataSet.Devises)
                    DevisesTableAdapter.Dispose()

                Catch ex As Exception
                End Try

                Return True
            Else
                ' The value already exists, so nothing is written and False tells
                ' SaveEnregistrement to leave the combo's text alone.
                dataReaderOleDb.Close()
                connexion.Close()
                Return False
            End If

        Catch ex As Exception
            ' Any earlier exception closes the connection and falls through to the default Boolean
            ' return, False.
            connexion.Close()
        End Try

    End Function

    ''' <summary>
    ''' Same steps as MettreAjourTableDevise for the Pays table: insert when no row matches, refill
    ''' MonnaieDBDataSet.Pays, and return True only after an insert.
    ''' </summary>
    Public Function MettreAjourTablePays(valeur As String) As Boolean

        Dim connexion As OleDb.OleDbConnection
        Dim commande As OleDb.OleDbCommand
        Dim adaptateur As OleDb.OleDbDataAdapter
        Dim [structure] As DataSet
        Dim table As DataTable

        Dim dataReaderOleDb As OleDbDataReader


        Try
            connexion = New OleDbConnection
            commande = New OleDbCommand
            adaptateur = New OleDbDataAdapter
            [structure] = New DataSet


            table = New DataTable("Pays")

            [structure].Tables.Clear()
            [structure].Tables.Add(table)

            Dim ConnexionBase As String = CNXSTRING
            connexion = New OleDb.OleDbConnection(ConnexionBase)
            connexion.Open()
            commande.Connection = connexion
            commande.CommandText = "SELECT * FROM Pays where Pays like ?;"
            commande.Parameters.AddWithValue("@valeur", valeur)

            dataReaderOleDb = commande.ExecuteReader

            If Not dataReaderOleDb.HasRows Then

                'Modifier table courante
                connexion.Close()
                connexion = New OleDb.OleDbConnection(ConnexionBase)
                connexion.Open()
                commande.Connection = connexion
                ' The parameter kept from the SELECT supplies the value inserted here.
                commande.CommandText = "INSERT INTO Pays (Pays) VALUES (?)"

                Try
                    adaptateur.UpdateCommand = commande
                    adaptateur.UpdateCommand.ExecuteNonQuery()

                Catch ex As Exception

                    dataReaderOleDb.Close()
                    connexion.Close()
                    Return False
                End Try
                dataReaderOleDb.Close()

                connexion.Close()
                ' RECHARGER_PAYS is cleared and the Pays table refilled; a failing refill still
                ' returns True.
                RECHARGER_PAYS = False

                Try
                    PaysTableAdapter.Fill(Me.MonnaieDBDataSet.Pays)
                    PaysTableAdapter.Dispose()

                Catch ex As Exception
                End Try

                Return True
            Else
                dataReaderOleDb.Close()
                connexion.Close()
                Return False
            End If

        Catch ex As Exception
            connexion.Close()
        End Try

    End Function

    ''' <summary>
    ''' Same steps as MettreAjourTableDevise for the Couleur table, returning True only when a new
    ''' colour row was inserted.
    ''' </summary>
    Public Function MettreAjourTableCouleur(valeur As String) As Boolean

        Dim connexion As OleDb.OleDbConnection
        Dim commande As OleDb.OleDbCommand
        Dim adaptateur As OleDb.OleDbDataAdapter
        Dim [structure] As DataSet
        Dim table As DataTable

        Dim dataReaderOleDb As OleDbDataReader


        Try
            connexion = New OleDbConnection
            commande = New OleDbCommand
            adaptateur = New OleDbDataAdapter
            [structure] = New DataSet


            table = New DataTable("Couleur")

            [structure].Tables.Clear()
            [structure].Tables.Add(table)

            Dim ConnexionBase As String = CNXSTRING
            connexion = New OleDb.OleDbConnection(ConnexionBase)
            connexion.Open()
            commande.Connection = connexion
            commande.CommandText = "SELECT * FROM Couleur where Couleur like ?;"
            commande.Parameters.AddWithValue("@valeur", valeur)

            dataReaderOleDb = commande.ExecuteReader

            If Not dataReaderOleDb.HasRows Then

                'Modifier table courante
                connexion.Close()
                connexion = New OleDb.OleDbConnection(ConnexionBase)
                connexion.Open()
                commande.Connection = connexion
                commande.CommandText = "INSERT INTO Couleur (Couleur) VALUES (?)"

                Try
                    adaptateur.UpdateCommand = commande
                    adaptateur.UpdateCommand.ExecuteNonQuery()

                Catch ex As Exception

                    dataReaderOleDb.Close()
                    connexion.Close()
                    Return False
                End Try
                dataReaderOleDb.Close()

                connexion.Close()
                ' RECHARGER_COULEUR is cleared before the refill, and a failing Fill does not
                ' change the True result.
                RECHARGER_COULEUR = False

                Try
                    CouleurTableAdapter.Fill(Me.MonnaieDBDataSet.Couleur)
                    CouleurTableAdapter.Dispose()

                Catch ex As Exception
                End Try

                Return True
            Else
                dataReaderOleDb.Close()
                connexion.Close()
                Return False
            End If

        Catch ex As Exception
            connexion.Close()
        End Try

    End Function

    ''' <summary>
    ''' Same steps as MettreAjourTableDevise for the Categorie table, returning True only after an
    ''' insert.
    ''' </summary>
    Public Function MettreAjourTableCategorie(valeur As String) As Boolean

        Dim connexion As OleDb.OleDbConnection
        Dim commande As OleDb.OleDbCommand
        Dim adaptateur As OleDb.OleDbDataAdapter
        Dim [structure] As DataSet
        Dim table As DataTable

        Dim dataReaderOleDb As OleDbDataReader


        Try
            connexion = New OleDbConnection
            commande = New OleDbCommand
            adaptateur = New OleDbDataAdapter
            [structure] = New DataSet


            table = New DataTable("Categorie")

            [structure].Tables.Clear()
            [structure].Tables.Add(table)

            Dim ConnexionBase As String = CNXSTRING
            connexion = New OleDb.OleDbConnection(ConnexionBase)
            connexion.Open()
            commande.Connection = connexion
            commande.CommandText = "SELECT * FROM Categorie where Categorie like ?;"
            commande.Parameters.AddWithValue("@valeur", valeur)

            dataReaderOleDb = commande.ExecuteReader

            If Not dataReaderOleDb.HasRows Then

                'Modifier table courante
                connexion.Close()
                connexion = New OleDb.OleDbConnection(ConnexionBase)
                connexion.Open()
                commande.Connection = connexion
                commande.CommandText = "INSERT INTO Categorie (Categorie) VALUES (?)"

                Try
                    adaptateur.UpdateCommand = commande
                    adaptateur.UpdateCommand.ExecuteNonQuery()

                Catch ex As Exception

                    dataReaderOleDb.Close()
                    connexion.Close()
                    Return False
                End Try
                dataReaderOleDb.Close()

                connexion.Close()
                ' RECHARGER_CATEGORIE is cleared and the dataset's Categorie table refilled;
                ' errors from the refill are ignored.
                RECHARGER_CATEGORIE = False

                Try
                    CategorieTableAdapter.Fill(Me.MonnaieDBDataSet.Categorie)
                    CategorieTableAdapter.Dispose()

                Catch ex As Exception
                End Try

                Return True
            Else
                dataReaderOleDb.Close()
                connexion.Close()
                Return False
            End If

        Catch ex As Exception
            connexion.Close()
        End Try

    End Function

    ''' <summary>
    ''' Same steps as MettreAjourTableDevise for the Matière table, whose table and column names
    ''' appear with the accent in the SQL text.
    ''' </summary>
    Public Function MettreAjourTableMatiere(valeur As String) As Boolean

        Dim connexion As OleDb.OleDbConnection
        Dim commande As OleDb.OleDbCommand
        Dim adaptateur As OleDb.OleDbDataAdapter
        Dim [structure] As DataSet
        Dim table As DataTable

        Dim dataReaderOleDb As OleDbDataReader


        Try
            connexion = New OleDbConnection
            commande = New OleDbCommand
            adaptateur = New OleDbDataAdapter
            [structure] = New DataSet


            table = New DataTable("Matière")

            [structure].Tables.Clear()
            [structure].Tables.Add(table)

            Dim ConnexionBase As String = CNXSTRING
            connexion = New OleDb.OleDbConnection(ConnexionBase)
            connexion.Open()
            commande.Connection = connexion
            commande.CommandText = "SELECT * FROM Matière where Matière like ?;"
            commande.Parameters.AddWithValue("@valeur", valeur)

            dataReaderOleDb = commande.ExecuteReader

            If Not dataReaderOleDb.HasRows Then

                'Modifier table courante
                connexion.Close()
                connexion = New OleDb.OleDbConnection(ConnexionBase)
                connexion.Open()
                commande.Connection = connexion
                commande.CommandText = "INSERT INTO Matière (Matière) VALUES (?)"

                Try
                    adaptateur.UpdateCommand = commande
                    adaptateur.UpdateCommand.ExecuteNonQuery()

                Catch ex As Exception

                    dataReaderOleDb.Close()
                    connexion.Close()
                    Return False
                End Try
                dataReaderOleDb.Close()

                connexion.Close()
                ' RECHARGER_MATIERE is cleared and the dataset's Matière table refilled before
                ' True is returned.
                RECHARGER_MATIERE = False

                Try
                    MatièreTableAdapter.Fill(Me.MonnaieDBDataSet.Matière)
                    MatièreTableAdapter.Dispose()

                Catch ex As Exception
                End Try

                Return True
            Else
                dataReaderOleDb.Close()
                connexion.Close()
                Return False
            End If

        Catch ex As Exception
            connexion.Close()
        End Try

    End Function

End Class
