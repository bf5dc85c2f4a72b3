Imports System.Data.OleDb
Imports System.IO

' The stamps of the internal base (table France of Report\bf); those chosen are added to the
' current collection as new records, within the evaluation's limit.
Public Class ExtractTimbres
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The stamps are read into this form's own data set, apart from the main form's data.
    ''' </summary>
    Friend BaseFranceDataSet As New BaseFranceDataSet()
    Friend WithEvents Grille As New DataGridView()
    Friend PictureBox1 As New PictureBox() With {.SizeMode = PictureBoxSizeMode.Zoom, .BorderStyle = BorderStyle.FixedSingle}
    Friend WithEvents ButtonAjouter As New Button()
    Friend WithEvents ButtonFermer As New Button()

    Public Sub New()
        MiseEnPage(Me, "Base interne - choisissez les timbres à ajouter à votre collection", 700, 420)
        Grille.SetBounds(10, 10, 500, 360)
        Grille.ReadOnly = True
        Grille.AllowUserToAddRows = False
        Grille.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        Grille.AutoGenerateColumns = False
        ' Each pair holds the data column's name and the header shown for it.
        For Each colonne As String() In {({"Designation", "Désignation"}), ({"Pays", "Pays"}), ({"Année", "Année"}), ({"Theme", "Thème"}), ({"Ref", "Référence"})}
            Grille.Columns.Add(New DataGridViewTextBoxColumn() With {.DataPropertyName = colonne(0), .HeaderText = colonne(1), .Name = colonne(0)})
        Next
        PictureBox1.SetBounds(520, 10, 170, 170)
        ButtonAjouter.SetBounds(400, 382, 200, 28)
        ButtonAjouter.Text = "Ajouter à la collection"
        ButtonFermer.SetBounds(610, 382, 80, 28)
        ButtonFermer.Text = "Fermer"
        ButtonFermer.DialogResult = DialogResult.Cancel
        Controls.AddRange(New Control() {Grille, PictureBox1, ButtonAjouter, ButtonFermer})
        CancelButton = ButtonFermer
    End Sub

    Private Sub ExtractTimbres_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        ' The table is cleared before the fill, so a second load does not duplicate the rows.
        BaseFranceDataSet.France.Clear()
        Try
            ' If the base cannot be read, the France table stays empty and the grid shows no
            ' stamp.
            Using cnx As New OleDbConnection(Accueil.ConnexionBaseInterne)
                Dim adaptateur As New OleDbDataAdapter(New OleDbCommand("SELECT * FROM France ORDER BY Seq", cnx))
                adaptateur.Fill(BaseFranceDataSet.France)
            End Using
        Catch ex As Exception
            MsgBox("La base interne ne peut pas être lue." & vbCrLf & "Supprimez-la (menu Base Interne) pour la télécharger à nouveau.", MsgBoxStyle.Exclamation, "Base interne")
        End Try
        Grille.DataSource = BaseFranceDataSet.France
    End Sub

    ' The image of the stamp chosen.
    Private Sub Grille_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Grille.SelectionChanged
        ' The image is cleared first, so a stamp without an image, or with bytes that cannot be
        ' decoded, shows an empty box.
        PictureBox1.Image = Nothing
        If Grille.CurrentRow Is Nothing Then Exit Sub
        Dim timbre As DataRowView = CType(Grille.CurrentRow.DataBoundItem, DataRowView)
        Dim octets As Object = ImageDuTimbre(timbre)
        If IsDBNull(octets) Then Exit Sub
        Try
            PictureBox1.Image = Image.FromStream(New MemoryStream(CType(octets, Byte())))
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ButtonAjouter_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonAjouter.Click
        Dim collection As String = Accueil.NOM_COLLEC_COURANTE
        ' MaxSeq gives no value when the collection has no row in Sequence.
        Dim sequence As Integer? = Accueil.SequenceTableAdapter.MaxSeq(collection)
        ' Numbering continues from the larger of the Sequence counter and the ScalarQuery result;
        ' Val turns a blank result into 0. For example, a counter of 40 and a result of 42 give 43
        ' to the first stamp added.
        Dim numero As Integer = Math.Max(sequence.GetValueOrDefault(), Val(Convert.ToString(Accueil.MonnaieTableAdapter.ScalarQuery(collection))))
        ' A collection without a Sequence row gets one, started at 0.
        If Not sequence.HasValue Then Accueil.SequenceTableAdapter.CreerNewCollection(0, collection, "")
        Dim ajoutes As Integer = 0
        ' The shown record is saved before the new rows go in.
        Accueil.SaveEnregistrement()
        ' Rows are taken in grid order, not in the order they were selected.
        For Each ligne As DataGridViewRow In Grille.SelectedRows.Cast(Of DataGridViewRow).OrderBy(Function(l) l.Index)
            ' Once the evaluation limit is reached the loop stops; the stamps already added stay.
            If Accueil.ControlEvalTropdeFiches() Then Exit For
            Dim t As DataRowView = CType(ligne.DataBoundItem, DataRowView)
            numero = numero + 1
            ' Fields are copied by column name. Empty strings and fixed numbers fill the fields
            ' the base does not provide.
            Accueil.MonnaieTableAdapter.InsertDepuisExcel_2SansDate(numero, collection, Texte(t, "Designation"), Texte(t, "Pays"), Texte(t, "Categorie"), Texte(t, "Theme"), "", Texte(t, "Notes"), Texte(t, "Ref"), Texte(t, "Val faciale"), Texte(t, "TypePoste"), Texte(t, "Couleur"), "", Texte(t, "Dentelure"), Texte(t, "Année"), Texte(t, "Lien"), Texte(t, "Serie"), Texte(t, "Auteur"), Texte(t, "ModeImpression"), Texte(t, "Valeur estimée"), Texte(t, "Valeur estiméeNC"), Texte(t, "Valeur estiméeO"), "", "", "", 1, 0, 0, "", "", "", 1, 0)
            Dim image As Object = ImageDuTimbre(t)
            If Not IsDBNull(image) Then
                Using cnx As New OleDbConnection(Accueil.CNXSTRING)
                    cnx.Open()
                    ' The image goes in with a separate UPDATE that finds the new record by number
                    ' and collection. OleDb binds the ? markers by position, so the parameters
                    ' must be added in this order.
                    Dim cmd As New OleDbCommand("UPDATE Monnaie SET Avers = ? WHERE Seq = ? AND COL_TYPE = ?", cnx)
                    cmd.Parameters.AddWithValue("@Avers", image)
                    cmd.Parameters.AddWithValue("@Seq", numero)
                    cmd.Parameters.AddWithValue("@COL_TYPE", collection)
                    cmd.ExecuteNonQuery()
                End Using
            End If
            ' The counter is advanced after each record, so it always matches the last number
            ' used.
            Accueil.SequenceTableAdapter.MettreAJourSequence(numero, collection)
            ajoutes = ajoutes + 1
        Next
        ' The main form is refreshed, and the count shown, only when at least one stamp was added.
        If ajoutes > 0 Then
            Accueil.AfficherTout()
            MsgBox(Str(ajoutes) & " timbre(s) ajouté(s) à la collection " & collection, MsgBoxStyle.Information, "Base interne")
        End If
    End Sub

    ' Image, or Image1 where Import_Interne wrote it; DBNull when the stamp has none.
    Private Shared Function ImageDuTimbre(ByVal timbre As DataRowView) As Object
        Return If(IsDBNull(timbre("Image")), timbre("Image1"), timbre("Image"))
    End Function

    Private Shared Function Texte(ByVal timbre As DataRowView, ByVal champ As String) As String
        Return Convert.ToString(timbre(champ))
    End Function
End Class
