' What the collection dialogs share: the list of the collections (a row of Sequence each), a
' name box, OK and Annuler, and the switch of the main form to a collection.
Public MustInherit Class DialogueCollection
    Inherits System.Windows.Forms.Form

    Friend WithEvents ListeCollections As New ListBox()
    Friend WithEvents TextBoxNom As New TextBox()
    Friend WithEvents ButtonOK As New Button()
    Friend WithEvents ButtonAnnuler As New Button()

    Protected Sub New(titre As String, avecListe As Boolean, libelleNom As String)
        ' The height passed is 0 because the real client size is set only after the optional
        ' controls are counted.
        MiseEnPage(Me, titre, 320, 0)
        Dim y As Integer = 10
        If avecListe Then
            ListeCollections.SetBounds(10, y, 300, 160)
            Controls.Add(ListeCollections)
            ' Each optional part pushes the next one down: 170 for the list, 32 for the name line.
            y += 170
        End If
        If libelleNom <> "" Then
            Controls.Add(New Label() With {.Text = libelleNom, .Location = New Point(10, y + 3), .AutoSize = True})
            TextBoxNom.SetBounds(120, y, 190, 22)
            TextBoxNom.MaxLength = 50
            Controls.Add(TextBoxNom)
            y += 32
        End If
        ' The 36 extra units hold the OK and Annuler row placed at y.
        ClientSize = New Size(320, y + 36)
        BoutonsOKAnnuler(Me, ButtonOK, ButtonAnnuler, y)
    End Sub

    ' The collections, each with its row in Sequence.
    Public Shared Function Collections() As List(Of String)
        Dim noms As New List(Of String)
        Try
            ' The table is refilled on each call, so the names match the database at that moment.
            ' Any error is swallowed and leaves whatever names were already gathered.
            Accueil.SequenceTableAdapter.Fill(Accueil.MonnaieDBDataSet.Sequence)
            For Each ligne As DataRow In Accueil.MonnaieDBDataSet.Sequence.Rows
                ' Empty names are skipped. Names that differ only in case are kept once, in the
                ' first spelling met.
                If ligne("COL_TYPE").ToString <> "" AndAlso Not noms.Contains(ligne("COL_TYPE").ToString, StringComparer.OrdinalIgnoreCase) Then noms.Add(ligne("COL_TYPE").ToString)
            Next
        Catch ex As Exception
        End Try
        noms.Sort(StringComparer.CurrentCultureIgnoreCase)
        Return noms
    End Function

    Protected Sub RemplirListe(Optional sansCourante As Boolean = False)
        ListeCollections.Items.Clear()
        For Each nom As String In Collections()
            ' When sansCourante is set, the current collection is left out of the list.
            If Not (sansCourante AndAlso String.Equals(nom, Accueil.NOM_COLLEC_COURANTE, StringComparison.OrdinalIgnoreCase)) Then ListeCollections.Items.Add(nom)
        Next
        ' Selects the current collection when it is listed. Otherwise the selection is set to
        ' Nothing.
        ListeCollections.SelectedItem = ListeCollections.Items.Cast(Of String).FirstOrDefault(Function(n) String.Equals(n, Accueil.NOM_COLLEC_COURANTE, StringComparison.OrdinalIgnoreCase))
    End Sub

    ' A new name must be given and not be taken by another collection.
    Protected Function NomValide(nom As String) As Boolean
        If nom = "" Then
            MsgBox("Veuillez saisir le nom de la collection.", MsgBoxStyle.Information, Text)
            Return False
        End If
        ' The comparison ignores case, so "Europe" clashes with "europe".
        If Collections().Contains(nom, StringComparer.OrdinalIgnoreCase) Then
            MsgBox("La collection " & nom & " existe déjà.", MsgBoxStyle.Information, Text)
            Return False
        End If
        Return True
    End Function

    Friend Shared Sub Executer(sql As String, ParamArray valeurs() As Object)
        Using cnx As New OleDb.OleDbConnection(Accueil.CNXSTRING)
            cnx.Open()
            ' The connection is opened for this one statement and closed by Using.
            ' RenumFiche.Commande builds the command from the SQL text and the values.
            RenumFiche.Commande(sql, cnx, valeurs).ExecuteNonQuery()
        End Using
    End Sub

    ' The main form shows the collection, which the next start opens too (setting NCC).
    Public Shared Sub Ouvrir(nom As String)
        ' The shown record is saved before the switch, so its edits stay in the old collection.
        Accueil.SaveEnregistrement()
        Accueil.NOM_COLLEC_COURANTE = nom
        ' Stored with SaveSetting under DataWh/ListItem.
        SaveSetting("DataWh", "ListItem", "NCC", nom)
        Accueil.AfficherTout(False)
        Accueil.TextBoxCollecCourante.Text = nom
        Accueil.Redimensionner()
    End Sub

    Protected MustOverride Function Appliquer() As Boolean

    Private Sub ButtonOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonOK.Click
        ' When Appliquer returns False, the dialog stays open for correction.
        If Appliquer() Then
            DialogResult = DialogResult.OK
            Close()
        End If
    End Sub
End Class
