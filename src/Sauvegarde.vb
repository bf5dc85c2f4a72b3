' Backs the database up to a file (tab 0) and restores it from one (tab 1); a restore restarts
' the program, as a reset does.
Public Class Sauvegarde
    Inherits System.Windows.Forms.Form

    Friend TabControl1 As New TabControl()
    Friend WithEvents TextBoxSauvegarde As New TextBox()
    Friend WithEvents TextBoxRestauration As New TextBox()
    Friend WithEvents ButtonSauvegarder As New Button()
    Friend WithEvents ButtonRestaurer As New Button()
    Friend WithEvents ButtonParcourirSauvegarde As New Button()
    Friend WithEvents ButtonParcourirRestauration As New Button()

    Public Sub New()
        MiseEnPage(Me, "Sauvegarde de la base de données", 460, 150)
        TabControl1.Dock = DockStyle.Fill
        ' Backup is tab 0 and restore is tab 1; Secours selects the restore tab by that index.
        TabControl1.TabPages.Add(Page("Sauvegarder", "Fichier de sauvegarde :", TextBoxSauvegarde, ButtonParcourirSauvegarde, ButtonSauvegarder))
        TabControl1.TabPages.Add(Page("Restaurer", "Sauvegarde à restaurer :", TextBoxRestauration, ButtonParcourirRestauration, ButtonRestaurer))
        Controls.Add(TabControl1)
    End Sub

    ''' <summary>
    ''' Builds one tab; the action button takes the tab's title as its text, so the buttons read
    ''' "Sauvegarder" and "Restaurer".
    ''' </summary>
    Private Shared Function Page(titre As String, libelle As String, chemin As TextBox, parcourir As Button, action As Button) As TabPage
        Dim onglet As New TabPage(titre)
        onglet.Controls.Add(New Label() With {.Text = libelle, .Location = New Point(8, 10), .AutoSize = True})
        chemin.SetBounds(8, 32, 340, 22)
        parcourir.SetBounds(356, 31, 84, 24)
        parcourir.Text = "Parcourir..."
        action.SetBounds(340, 72, 100, 26)
        action.Text = titre
        onglet.Controls.AddRange(New Control() {chemin, parcourir, action})
        Return onglet
    End Function

    Private ReadOnly Property Base As String
        Get
            ' Backup copies from this path and restore copies onto it, so both work on
            ' DataDBNV.mdb in the folder that Accueil.CHEMIN_BASE holds.
            Return Accueil.CHEMIN_BASE & "\DataDBNV.mdb"
        End Get
    End Property

    Private Sub Sauvegarde_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        ' The proposed name carries today's date as yyyy-MM-dd, so a second backup on the same day
        ' proposes the same file, and the copy below replaces it.
        TextBoxSauvegarde.Text = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), "Sauvegarde Collection Timbres " & Format(Now, "yyyy-MM-dd") & ".mdb")
        ' Cleared on each load, so a restore always starts from a path chosen again.
        TextBoxRestauration.Text = ""
    End Sub

    Private Sub ButtonParcourirSauvegarde_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonParcourirSauvegarde.Click
        Using dialogue As New SaveFileDialog() With {.Filter = "Base de données (*.mdb)|*.mdb", .FileName = TextBoxSauvegarde.Text}
            If dialogue.ShowDialog(Me) = DialogResult.OK Then TextBoxSauvegarde.Text = dialogue.FileName
        End Using
    End Sub

    Private Sub ButtonParcourirRestauration_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonParcourirRestauration.Click
        Using dialogue As New OpenFileDialog() With {.Filter = "Base de données (*.mdb)|*.mdb|Tous les fichiers (*.*)|*.*"}
            If dialogue.ShowDialog(Me) = DialogResult.OK Then TextBoxRestauration.Text = dialogue.FileName
        End Using
    End Sub

    ' The engine lets go of the database before its file is copied.
    Private Sub ButtonSauvegarder_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonSauvegarder.Click
        Try
            ' The record being edited is saved before the copy, so it is part of the backup.
            Accueil.SaveEnregistrement()
            OleDb.OleDbConnection.ReleaseObjectPool()
            ' Overwrite is True: an existing file at that path is replaced.
            IO.File.Copy(Base, TextBoxSauvegarde.Text, True)
            MsgBox("La base de données a été sauvegardée dans " & TextBoxSauvegarde.Text, MsgBoxStyle.Information, Text)
            ' The form closes only when the copy succeeded; after a failure it stays open so the
            ' path can be changed.
            Close()
        Catch ex As Exception
            MsgBox("La sauvegarde a échoué : " & ex.Message, MsgBoxStyle.Exclamation, Text)
        End Try
    End Sub

    ' Only a file that the engine opens as a collection database is restored.
    Private Sub ButtonRestaurer_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonRestaurer.Click
        Dim fichier As String = TextBoxRestauration.Text
        Try
            ' The connection is opened and Monnaie is counted only to see whether both succeed;
            ' the count is not used. A missing file, an empty path or a file without that table
            ' all give the same message below.
            Using cnx As New OleDb.OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & fichier)
                cnx.Open()
                Dim cmd As New OleDb.OleDbCommand("SELECT COUNT(*) FROM Monnaie", cnx)
                cmd.ExecuteScalar()
            End Using
        Catch ex As Exception
            MsgBox("Le fichier " & fichier & " n'est pas une sauvegarde de la base de données.", MsgBoxStyle.Exclamation, Text)
            Exit Sub
        End Try
        ' The confirmation is asked only after the file has passed that check, and declining
        ' leaves the current database untouched.
        If MsgBox("La base de données actuelle va être remplacée par la sauvegarde. Continuer ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, Text) <> MsgBoxResult.Yes Then Exit Sub
        Try
            OleDb.OleDbConnection.ReleaseObjectPool()
            ' Every open connection is closed first, then the chosen file overwrites the current
            ' database file.
            IO.File.Copy(fichier, Base, True)
        Catch ex As Exception
            MsgBox("La restauration a échoué : " & ex.Message, MsgBoxStyle.Exclamation, Text)
            Exit Sub
        End Try
        MsgBox("La base de données a été restaurée, l'application va redémarrer.", MsgBoxStyle.Information, Text)
        ' The form closes before Accueil.Redemarrer runs, so nothing shown here outlives the
        ' restart.
        Close()
        Accueil.Redemarrer()
    End Sub
End Class
