Imports System.Data.OleDb

' The fields that the other parts of Accueil use, and the pieces of its start and close.
Partial Public Class Accueil
    Inherits System.Windows.Forms.Form

    Public RECHARGER_PAYS As Boolean
    Public RECHARGER_DEVISE As Boolean
    Public RECHARGER_CATEGORIE As Boolean
    Public RECHARGER_COULEUR As Boolean
    Public RECHARGER_MATIERE As Boolean
    Public CHAMPS_FILTRE As String
    Public VALEUR_FILTRE As String
    Public CHAMPS_FILTRE_RECAP As String
    Public VALEUR_FILTRE_RECAP As String
    Public DERNIERE_RECHERCHE As String
    Public SPAYS, STHEME, SDESIGNATION, SANNEE, SREF, SSTATUT As String
    Public SPOSSESSION1, SPOSSESSION2, SDOUBLE1, SDOUBLE2 As String
    Public STATUT2 As Integer
    Public DRAG_COLONNE As Boolean
    Public DEMARRAGE As Boolean
    Public SAVE_IMAGE As Boolean
    Public LIAISON_IMAGE As Boolean
    Public ENCREATION As Boolean
    Public NBENVOI As Integer
    Public VERSION_COURANTE As String
    Public VERSION_OLE As String
    Public TELECHARGEMENT_EN_COURS As Boolean
    Public LANCEUNIQUE As Integer
    Public WEB_CLIENT As System.Net.WebClient
    Public webClient As System.Net.WebClient
    Public SUFFIX_URL As String
    Public WINDOWS_STATE As Integer
    Public RESTAURE_EXIT As Boolean
    Public STRINGSORT As String
    Public RESETSORT As Boolean
    Public CCOULEUR As String()
    Public CHECK_COULEUR As Boolean()
    Public ORDRE_EXCEL As Integer()
    Public REDESSINER As Boolean
    Public ERRORACCESCONCURENTIEL As Boolean
    Public NEW_VERSION As String
    Public USE_IMAGE_FOND As Boolean
    Public IMAGE_FOND As String
    Public LAB1 As String
    Public LAB2 As String
    Public DEJA_COMPACTEE As Boolean
    Public EXIST_DEPLACEMENTS As Boolean
    Public TAILLE_BASE_REPARATION As Single
    Public SYMBOLE_DEVISE As String
    Public NUMERO_THEME As Integer
    Public MODE_AFFICHAGE_IMAGE As String
    Public AFFICHAGE_BORDURE_IMAGE As String
    Public BACK_COULEUR_IMAGE As String
    Public HAUTEUR_IMAGE As Integer
    Public LARGEUR_IMAGE As Integer
    Public LIBELLE_STATUT, LIBELLE_EPOQUE, LIBELLE_DATEACQUISITION, LIBELLE_DESIGNATION As String
    Public LIBELLE_QUALITE, LIBELLE_THEME, LIBELLE_GRAVEUR, LIBELLE_POID As String
    Public SCALEFACTORX As Double
    Public SCALEFACTORY As Double
    Public RX As Integer
    Public RY As Integer
    Public COEFVERTICAL As Double
    Public POLICE As String
    Public isResizingV As Boolean
    Private MouseX As Integer
    Private MouseY As Integer
    Private initialPosition As Integer
    Private initialCheckedState As Boolean
    Private startY As Integer
    Private startHeight As Integer

    Private Sub Accueil_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The publisher's server, or the one that the setting names (its stand-in on this machine).
        SUFFIX_URL = GetSetting("DataWh", "ListItem", "SUFFIX_URL", SUFFIX_URL)
        System.ComponentModel.TypeDescriptor.AddAttributes(GetType(DBNull), New System.ComponentModel.TypeConverterAttribute(GetType(ConvertisseurVide)))
        AdapterLiaisons(Me)
        AddHandler AversPictureBox.DataBindings.CollectionChanged, AddressOf LiaisonAjoutee
        ' A copy that is neither complete nor unlocked is an unregistered machine.
        If Not VCOMP AndAlso Not vval() Then STATUTLICENCE = 1
        init_accueil_load()
        ' The grid's saved columns (shown, order, widths) take effect; later changes by the user
        ' are kept.
        initchamp()
        DRAG_COLONNE = True
        WINDOWS_STATE = Val(GetSetting("DataWh", "ListItem", "WST", "0"))
        If WINDOWS_STATE = FormWindowState.Maximized Then Me.WindowState = FormWindowState.Maximized
        DEMARRAGE = False
    End Sub

    ' Mono's bindings differ from .NET's, on which the record's fields rely: Validate hands the
    ' fields changed since the record was shown to the record before a save (.NET takes them when
    ' the record is saved), and FormatLiaison turns a number into a CheckState and an empty value
    ' (DBNull) into an unticked box or no image. A list whose text is not one of its values keeps
    ' the record's value.
    Private ReadOnly Affichees As New Dictionary(Of Binding, Object)

    Private Sub AdapterLiaisons(ByVal parent As Control)
        For Each c As Control In parent.Controls
            For Each liaison As Binding In c.DataBindings
                AddHandler liaison.Format, AddressOf FormatLiaison
                AddHandler liaison.Parse, AddressOf ParseLiaison
            Next
            AdapterLiaisons(c)
        Next
    End Sub

    Public Shadows Function Validate() As Boolean
        EcrireLiaisons(Me)
        Return True
    End Function

    Private Sub EcrireLiaisons(ByVal parent As Control)
        For Each c As Control In parent.Controls
            For Each liaison As Binding In c.DataBindings
                If Not Affichees.ContainsKey(liaison) Then Continue For
                Dim valeur As Object = System.ComponentModel.TypeDescriptor.GetProperties(c)(liaison.PropertyName).GetValue(c)
                Dim affichee As Object = Affichees(liaison)
                If liaison.PropertyName = "Image" Then
                    If valeur Is affichee Then Continue For
                ElseIf Object.Equals(Convert.ToString(valeur), Convert.ToString(affichee)) Then
                    Continue For
                ElseIf liaison.PropertyName = "SelectedValue" AndAlso valeur Is Nothing AndAlso c.Text <> "" Then
                    Continue For
                End If
                liaison.WriteValue()
                Affichees(liaison) = valeur
            Next
            EcrireLiaisons(c)
        Next
    End Sub

    ' The image binding that a save adds again.
    Private Sub LiaisonAjoutee(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        If e.Action = System.ComponentModel.CollectionChangeAction.Add Then
            AddHandler CType(e.Element, Binding).Format, AddressOf FormatLiaison
            AddHandler CType(e.Element, Binding).Parse, AddressOf ParseLiaison
        End If
    End Sub

    ' Mono's bindings turn an empty value (DBNull) into a property's value through this
    ' converter: no image, an unticked box, no text.
    Friend Class ConvertisseurVide
        Inherits System.ComponentModel.TypeConverter

        Public Overrides Function CanConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal destinationType As Type) As Boolean
            Return True
        End Function

        Public Overrides Function ConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As Globalization.CultureInfo, ByVal value As Object, ByVal destinationType As Type) As Object
            If destinationType Is GetType(String) Then Return ""
            If destinationType.IsValueType Then Return Activator.CreateInstance(destinationType)
            Return Nothing
        End Function
    End Class

    Private Sub ParseLiaison(ByVal sender As Object, ByVal e As ConvertEventArgs)
        If TypeOf e.Value Is String AndAlso e.DesiredType IsNot GetType(String) AndAlso Trim(e.Value) = "" Then
            e.Value = DBNull.Value
        ElseIf TypeOf e.Value Is CheckState Then
            e.Value = CInt(e.Value)
        ElseIf TypeOf e.Value Is Boolean AndAlso e.DesiredType Is GetType(Integer) Then
            e.Value = If(e.Value, 1, 0)
        End If
    End Sub

    ' As in .NET, a record added through the binding source becomes the current one; the row
    ' left on the way is not saved (FLAG_SUP_ADD), so the new record is inserted once, at its
    ' save. Mono's grid shows a record twice when it is added or saved, until it reads the list
    ' again.
    Private Sub MonnaieBindingSource_ListChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ListChangedEventArgs) Handles MonnaieBindingSource.ListChanged
        If e.ListChangedType <> System.ComponentModel.ListChangedType.ItemAdded OrElse e.NewIndex < 0 OrElse e.NewIndex >= MonnaieBindingSource.Count Then Exit Sub
        Dim ligne As DataRowView = TryCast(MonnaieBindingSource(e.NewIndex), DataRowView)
        If ligne IsNot Nothing AndAlso ligne.IsNew Then
            Dim drapeau As Boolean = FLAG_SUP_ADD
            FLAG_SUP_ADD = True
            MonnaieBindingSource.Position = e.NewIndex
            RelireGrille()
            FLAG_SUP_ADD = drapeau
        ElseIf IsHandleCreated Then
            BeginInvoke(Sub() If MonnaieDataGridView.RowCount > MonnaieBindingSource.Count Then RelireGrille())
        End If
    End Sub

    Private Sub RelireGrille()
        Dim position As Integer = MonnaieBindingSource.Position
        Dim drapeau As Boolean = FLAG_SUP_ADD
        FLAG_SUP_ADD = True
        MonnaieBindingSource.ResetBindings(False)
        MonnaieBindingSource.Position = position
        FLAG_SUP_ADD = drapeau
    End Sub

    Private Sub FormatLiaison(ByVal sender As Object, ByVal e As ConvertEventArgs)
        Dim liaison As Binding = CType(sender, Binding)
        Dim vide As Boolean = e.Value Is Nothing OrElse IsDBNull(e.Value)
        ' A value that the list lacks leaves it with no selection, as in .NET.
        If liaison.PropertyName = "SelectedValue" Then
            CType(liaison.Control, ComboBox).SelectedIndex = -1
            CType(liaison.Control, ComboBox).Text = ""
        End If
        If e.DesiredType Is GetType(String) Then
            If vide Then
                e.Value = Convert.ToString(liaison.NullValue)
            ElseIf TypeOf e.Value Is IFormattable Then
                e.Value = CType(e.Value, IFormattable).ToString(liaison.FormatString, liaison.FormatInfo)
            Else
                e.Value = Convert.ToString(e.Value)
            End If
        ElseIf e.DesiredType Is GetType(CheckState) Then
            e.Value = If(vide, CheckState.Unchecked, CType(CInt(e.Value), CheckState))
        ElseIf e.DesiredType Is GetType(Boolean) AndAlso vide Then
            e.Value = False
        ElseIf e.DesiredType Is GetType(Image) Then
            Dim image As Image = Nothing
            If Not vide Then
                Try
                    image = Image.FromStream(New IO.MemoryStream(CType(e.Value, Byte())))
                Catch ex As Exception
                End Try
            End If
            e.Value = image
        End If
        Affichees(liaison) = e.Value
    End Sub

    ' After a reset or a repair the database has been replaced, so the record in progress is not
    ' written into it.
    Private Sub Accueil_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        If Not RESTAURE_EXIT Then SaveEnregistrement()
        QuitterToolStripMenuItem1_Click_1(sender, e)
    End Sub

    ' True when the key exists under LocalMachine, where the database engine registers itself.
    Public Function registry_exist(ByVal cle As String) As Boolean
        Try
            Using key As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(cle)
                Return key IsNot Nothing
            End Using
        Catch ex As Exception
            Return False
        End Try
    End Function

    ' True unless the engine refuses the 12.0 provider itself.
    Function TesterACE12() As Boolean
        Try
            Using cnx As New OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & CHEMIN_BASE & "\DataDBNV.mdb")
                cnx.Open()
            End Using
        Catch ex As Exception
            If ex.Message.Contains("ACE.OLEDB.12.0") Then Return False
        End Try
        Return True
    End Function

    ' Once the start has ended, reports a database past TAILLE_BASE_REPARATION (in Ko).
    Sub Verif_Taille_base_reparation_asynchrone()
        Dim t As New System.Threading.Thread(
            Sub()
                Try
                    For i As Integer = 1 To 600
                        If Not DEMARRAGE Then Exit For
                        System.Threading.Thread.Sleep(100)
                    Next
                    Dim taille As Long = FilesizeBdD() \ 1024
                    If taille > TAILLE_BASE_REPARATION Then EnvoyerPHP_async("TAILLE_BASE_REPARATION", taille.ToString)
                Catch ex As Exception
                End Try
            End Sub)
        t.IsBackground = True
        t.Start()
    End Sub

    Private LibellesDefaut As Dictionary(Of Object, String)

    ' Each custom label (LIB1 to LIB8) replaces the text of its field and of its grid column; an
    ' empty one brings the designer's text back.
    Sub LibellePersonnalise()
        Dim libelles(,) As Object = {
            {LIBELLE_STATUT, Label12, "Categorie"}, {LIBELLE_EPOQUE, EpoqueLabel, "Epoque"},
            {LIBELLE_DATEACQUISITION, Label13, "DateAcquisition"}, {LIBELLE_DESIGNATION, Label14, "Particularité"},
            {LIBELLE_QUALITE, Label15, "Etat"}, {LIBELLE_THEME, MatièreLabel, "NAmeMatiere"},
            {LIBELLE_GRAVEUR, Label16, "Graveur"}, {LIBELLE_POID, Label8, "Poid"}}
        If LibellesDefaut Is Nothing Then
            LibellesDefaut = New Dictionary(Of Object, String)
            For i As Integer = 0 To libelles.GetUpperBound(0)
                Dim colonne As DataGridViewColumn = MonnaieDataGridView.Columns(libelles(i, 2))
                LibellesDefaut(libelles(i, 1)) = libelles(i, 1).Text
                LibellesDefaut(colonne) = colonne.HeaderText
            Next
        End If
        For i As Integer = 0 To libelles.GetUpperBound(0)
            Dim colonne As DataGridViewColumn = MonnaieDataGridView.Columns(libelles(i, 2))
            If libelles(i, 0) <> "" Then
                libelles(i, 1).Text = libelles(i, 0)
                colonne.HeaderText = libelles(i, 0)
            Else
                libelles(i, 1).Text = LibellesDefaut(libelles(i, 1))
                colonne.HeaderText = LibellesDefaut(colonne)
            End If
        Next
    End Sub

    ' After a change of screen, each column is kept wide enough for its header.
    Sub largeurMinimaleColonnes()
        For Each colonne As DataGridViewColumn In MonnaieDataGridView.Columns
            Dim largeur As Integer = TextRenderer.MeasureText(colonne.HeaderText, MonnaieDataGridView.ColumnHeadersDefaultCellStyle.Font).Width + 8
            colonne.MinimumWidth = Math.Max(2, Math.Min(largeur, 100))
        Next
    End Sub

    ' The image box takes the size HI x LI, its border ABI and its background CFI; the image
    ' buttons stand in a column 3 px to its right.
    Sub affichage_images()
        If LARGEUR_IMAGE > 0 Then AversPictureBox.Width = LARGEUR_IMAGE
        If HAUTEUR_IMAGE > 0 Then AversPictureBox.Height = HAUTEUR_IMAGE
        If AFFICHAGE_BORDURE_IMAGE = "True" Then AversPictureBox.BorderStyle = BorderStyle.FixedSingle Else AversPictureBox.BorderStyle = BorderStyle.None
        Select Case BACK_COULEUR_IMAGE
            Case "Noir"
                AversPictureBox.BackColor = Color.Black
            Case "Blanc"
                AversPictureBox.BackColor = Color.White
            Case "Gris"
                AversPictureBox.BackColor = Color.Gray
            Case Else
                AversPictureBox.BackColor = Color.Transparent
        End Select
        Dim posGauche As Integer = AversPictureBox.Left + AversPictureBox.Width + 3
        BtAvers.Left = posGauche
        Button_Sup_Image.Left = posGauche
        Button_Paste.Left = posGauche
        PictureBox1.Left = posGauche
    End Sub

    ' Album, page, row and position hold text (the fields take up to 50 characters); older
    ' databases had them numeric. Done once.
    Sub PasserChampsClasseurAlphanumeriques()
        If GetSetting("DataWh", "ListItem", "CLASSEUR_ALPHA", "N") = "Y" Then Exit Sub
        Try
            Using cnx As New OleDbConnection(CNXSTRING)
                cnx.Open()
                For Each champ As String In {"Classeur", "Page", "Rangee", "[Position]"}
                    Dim cmd As New OleDbCommand("ALTER TABLE Monnaie ALTER COLUMN " & champ & " TEXT(50)", cnx)
                    cmd.ExecuteNonQuery()
                Next
            End Using
            SaveSetting("DataWh", "ListItem", "CLASSEUR_ALPHA", "Y")
        Catch ex As Exception
        End Try
    End Sub

    ' When an editor closes, the lists it changed (RECHARGER_*) are read again, and the record shows
    ' its values in them.
    Public Sub RechargerListes()
        If Not (RECHARGER_PAYS Or RECHARGER_DEVISE Or RECHARGER_MATIERE Or RECHARGER_COULEUR Or RECHARGER_CATEGORIE Or RECHARGER_ETAT Or RECHARGER_SERIE) Then Exit Sub
        If RECHARGER_PAYS Then RafraichirListePays()
        If RECHARGER_DEVISE Then RafraichirModeImp()
        If RECHARGER_MATIERE Then RafraichirListeTheme()
        If RECHARGER_COULEUR Then RafraichirListeTypePoste()
        If RECHARGER_CATEGORIE Then RafraichirListeStatut()
        If RECHARGER_ETAT Then RafraichirListeQualite()
        If RECHARGER_SERIE Then RafraichirListeSerie()
        RelireListes(Me)
    End Sub

    Private Sub RelireListes(ByVal parent As Control)
        For Each c As Control In parent.Controls
            For Each liaison As Binding In c.DataBindings
                If liaison.PropertyName = "SelectedValue" Then liaison.ReadValue()
            Next
            RelireListes(c)
        Next
    End Sub

    ' The lists of the record's fields, read again after an import or an editor changed them.
    Private Sub RafraichirListe(adapter As MonnaieDBDataSetTableAdapters.LookupTableAdapter, table As DataTable)
        Try
            adapter.Fill(table)
            adapter.Dispose()
        Catch ex As Exception
        End Try
    End Sub

    Public Sub RafraichirListePays()
        RECHARGER_PAYS = False
        RafraichirListe(PaysTableAdapter, MonnaieDBDataSet.Pays)
    End Sub

    Public Sub RafraichirListeStatut()
        RECHARGER_CATEGORIE = False
        RafraichirListe(CategorieTableAdapter, MonnaieDBDataSet.Categorie)
    End Sub

    Public Sub RafraichirListeTheme()
        RECHARGER_MATIERE = False
        RafraichirListe(MatièreTableAdapter, MonnaieDBDataSet.Matière)
    End Sub

    Public Sub RafraichirListeQualite()
        RECHARGER_ETAT = False
        RafraichirListe(EtatTableAdapter, MonnaieDBDataSet.Etat)
    End Sub

    Public Sub RafraichirListeTypePoste()
        RECHARGER_COULEUR = False
        RafraichirListe(CouleurTableAdapter, MonnaieDBDataSet.Couleur)
    End Sub

    Public Sub RafraichirListeSerie()
        RECHARGER_SERIE = False
        RafraichirListe(SerieTableAdapter, MonnaieDBDataSet.Serie)
    End Sub

    Public Sub RafraichirModeImp()
        RECHARGER_DEVISE = False
        RafraichirListe(DevisesTableAdapter, MonnaieDBDataSet.Devises)
    End Sub

    ' A field is resized rather than moved when the mouse, measured in its client area, is this
    ' close to its right or bottom edge. Mono counts a text box's vertical scrollbar in that area:
    ' the right edge is then the scrollbar's left.
    Public Function IsNearRightEdge(ByVal ctl As Control, ByVal x As Integer) As Boolean
        Dim droite As Integer = ctl.ClientSize.Width
        If Type.GetType("Mono.Runtime") IsNot Nothing AndAlso TypeOf ctl Is TextBox AndAlso (CType(ctl, TextBox).ScrollBars And ScrollBars.Vertical) <> 0 Then droite -= SystemInformation.VerticalScrollBarWidth
        Return x >= droite - 5 AndAlso x < droite
    End Function

    Public Function IsNearLebas(ByVal ctl As Control, ByVal y As Integer) As Boolean
        Return y >= ctl.ClientSize.Height - 5
    End Function

    ' Removes the square brackets, which are a character class in a LIKE pattern.
    Public Function RemplacerCrochet(ByVal texte As String) As String
        Return Replace(Replace(texte, "[", ""), "]", "")
    End Function

    ' Hides a text from a reader of the program; it is given back as it is.
    Public Function PrintSc(ByVal texte As String) As String
        Return texte
    End Function

    ' The records without a number, which Presence_Lignes_Vides counts, are removed.
    Sub Suppression_Lignes_vides()
        Try
            Using cnx As New OleDbConnection(CNXSTRING)
                cnx.Open()
                Dim cmd As New OleDbCommand("DELETE FROM Monnaie WHERE Seq IS NULL", cnx)
                cmd.ExecuteNonQuery()
            End Using
        Catch ex As Exception
        End Try
    End Sub

    ' A number used twice in a collection (Presence_Doublons) is kept by its first record; the
    ' others take the next free numbers of their collection, whose counter follows. The records of
    ' a number used twice may be alike in every field, so they are written again.
    Sub Suppression_Doublons()
        Try
            Dim ds As New MonnaieDBDataSet()
            Dim copies As New MonnaieDBDataSet()
            Dim adaptateur As New MonnaieDBDataSetTableAdapters.MonnaieTableAdapter()
            adaptateur.Connection.ConnectionString = CNXSTRING
            adaptateur.FillByAll(ds.Monnaie)
            Dim numerotees() As DataRow = ds.Monnaie.Select("Seq IS NOT NULL AND COL_TYPE IS NOT NULL", "Seq")
            Dim dernier As New Dictionary(Of String, Integer)(StringComparer.OrdinalIgnoreCase)
            For Each ligne As DataRow In numerotees
                If Not dernier.ContainsKey(ligne("COL_TYPE")) OrElse dernier(ligne("COL_TYPE")) < ligne("Seq") Then dernier(ligne("COL_TYPE")) = ligne("Seq")
            Next
            Using cnx As New OleDbConnection(CNXSTRING)
                cnx.Open()
                For Each groupe In numerotees.GroupBy(Function(l) l("COL_TYPE").ToString.ToLowerInvariant & "|" & l("Seq").ToString).Where(Function(g) g.Count > 1)
                    Dim collection As String = groupe(0)("COL_TYPE")
                    Dim cmd As New OleDbCommand("DELETE FROM Monnaie WHERE COL_TYPE = ? AND Seq = ?", cnx)
                    cmd.Parameters.AddWithValue("?", collection)
                    cmd.Parameters.AddWithValue("?", groupe(0)("Seq"))
                    cmd.ExecuteNonQuery()
                    For Each ligne As DataRow In groupe.Skip(1)
                        dernier(collection) += 1
                        ligne("Seq") = dernier(collection)
                    Next
                    For Each ligne As DataRow In groupe
                        copies.Monnaie.Rows.Add(ligne.ItemArray)
                    Next
                Next
            End Using
            adaptateur.Update(copies.Monnaie)
            For Each collection As String In dernier.Keys
                SequenceTableAdapter.MettreAJourSequence(dernier(collection), collection)
            Next
        Catch ex As Exception
        End Try
    End Sub

    ' A box that does not have the focus is emptied and shows a grey hint.
    Sub SetPlaceholder(ByVal tb As TextBox, ByVal texte As String)
        If tb.Focused Then Exit Sub
        tb.ForeColor = Color.Gray
        tb.Text = texte
    End Sub

    ' A change of record or of country shows that record's flag and link.
    Private Sub MonnaieBindingSource_CurrentChanged(ByVal sender As Object, ByVal e As EventArgs) Handles MonnaieBindingSource.CurrentChanged
        AfficherDrapeau()
        TextLien_Validating(TextBoxLien, New System.ComponentModel.CancelEventArgs())
    End Sub

    Private Sub PaysComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles PaysComboBox.SelectedIndexChanged
        AfficherDrapeau()
    End Sub

    ' As for the other fields of the record, nothing follows a change of these three.
    Private Sub Valeur_facialeTextBox_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Valeur_facialeTextBox.TextChanged
    End Sub

    Private Sub DevisesComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles DevisesComboBox.SelectedIndexChanged
    End Sub

    Private Sub CouleurComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CouleurComboBox.SelectedIndexChanged
    End Sub

    ' A country typed in full shows its flag when Enter is pressed.
    Private Sub PaysComboBox_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles PaysComboBox.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then AfficherDrapeau()
    End Sub

    ' The engine compacts the database into a new file, which then replaces it.
    Public Sub Compacter_la_Base(ByVal afficherMessage As Boolean, ByVal redemarrer As Boolean)
        Dim base As String = CHEMIN_BASE & "\DataDBNV.mdb"
        Dim compactee As String = CHEMIN_BASE & "\DataDBNV_compactee.mdb"
        Try
            OleDbConnection.ReleaseObjectPool()
            If IO.File.Exists(compactee) Then IO.File.Delete(compactee)
            Dim moteur As Object = CreateObject("JRO.JetEngine")
            moteur.CompactDatabase("Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & base, "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & compactee)
            IO.File.Copy(compactee, base, True)
            IO.File.Delete(compactee)
            DEJA_COMPACTEE = True
            If afficherMessage Then MsgBox("La base de données a été compactée.", MsgBoxStyle.Information, "Compactage")
        Catch ex As Exception
            If afficherMessage Then MsgBox("Le compactage de la base de données a échoué : " & ex.Message, MsgBoxStyle.Exclamation, "Compactage")
            Exit Sub
        End Try
        If redemarrer Then Me.Redemarrer()
    End Sub

    ' The program starts again on a database that replaced the open one; the closing code leaves
    ' that database as it is (RESTAURE_EXIT). Mono ends the program only when the main form
    ' closes in its own message loop, not in that of a dialog which asks for the restart: the
    ' close is posted to that loop.
    Friend Sub Redemarrer()
        Try
            Process.Start(IO.Path.Combine(My.Application.Info.DirectoryPath, My.Application.Info.AssemblyName + ".exe"))
        Catch ex As Exception
        End Try
        RESTAURE_EXIT = True
        BeginInvoke(New MethodInvoker(AddressOf Close))
    End Sub

    Private Sub CompacterLaBaseDeDonnéesToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CompacterLaBaseDeDonnéesToolStripMenuItem.Click
        SaveEnregistrement()
        Compacter_la_Base(True, False)
        AfficherTout()
    End Sub

    ' The record's link: the system's browser, else the program's own.
    Sub LancerPageWeb3(ByVal lien As String)
        Try
            Process.Start(lien)
        Catch ex As Exception
            FrmNAV.ADRESSE_A_LANCER = lien
            FrmNAV.ShowDialog()
        End Try
    End Sub

End Class
