' Chooses the folder of the database (setting CHB). The start asks for it until the folder exists.
Public Class ChangerChemin
    Inherits System.Windows.Forms.Form

    Friend WithEvents TextBoxChemin As New TextBox()
    Friend WithEvents ButtonParcourir As New Button()
    Friend WithEvents ButtonOK As New Button()
    Friend WithEvents ButtonAnnuler As New Button()

    Public Sub New()
        MiseEnPage(Me, "Dossier de la base de données", 460, 100)
        StartPosition = FormStartPosition.CenterScreen
        Dim label As New Label() With {.Text = "Dossier contenant DataDBNV.mdb :", .Location = New Point(10, 10), .AutoSize = True}
        TextBoxChemin.SetBounds(10, 32, 350, 22)
        ButtonParcourir.SetBounds(370, 31, 80, 24)
        ButtonParcourir.Text = "Parcourir..."
        Controls.AddRange(New Control() {label, TextBoxChemin, ButtonParcourir})
        BoutonsOKAnnuler(Me, ButtonOK, ButtonAnnuler, 66)
    End Sub

    Private Sub ChangerChemin_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        TextBoxChemin.Text = Accueil.CHEMIN_BASE
    End Sub

    Private Sub ButtonParcourir_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonParcourir.Click
        Using dialogue As New FolderBrowserDialog()
            dialogue.SelectedPath = TextBoxChemin.Text
            If dialogue.ShowDialog(Me) = DialogResult.OK Then TextBoxChemin.Text = dialogue.SelectedPath
        End Using
    End Sub

    ' A folder that exists becomes the database folder: at once during the start, before the
    ' database is opened; at the next start, as the user is told, once the program runs.
    Private Sub ButtonOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonOK.Click
        Dim dossier As String = Trim(TextBoxChemin.Text)
        If dossier = "" OrElse Not IO.Directory.Exists(dossier) Then
            MsgBox("Le dossier " & dossier & " est introuvable.", MsgBoxStyle.Exclamation, "Dossier de la base de données")
            Exit Sub
        End If
        SaveSetting("DataWh", "ListItem", "CHB", dossier)
        If Accueil.DEMARRAGE Then
            Accueil.CHEMIN_BASE = dossier
        Else
            MsgBox("Le nouveau dossier sera pris en compte au prochain démarrage.", MsgBoxStyle.Information, "Dossier de la base de données")
        End If
        DialogResult = DialogResult.OK
        Close()
    End Sub
End Class
