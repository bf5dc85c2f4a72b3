Imports System.IO

' Downloads the internal base from the publisher's server into Report\bf, then shows its stamps;
' a base equal to the current one is left as it is.
Public Class TelechargerBase
    Inherits System.Windows.Forms.Form

    Friend Label1 As New Label()
    Friend ProgressBar1 As New ProgressBar() With {.Style = ProgressBarStyle.Marquee}

    Public Sub New()
        MiseEnPage(Me, "Base interne", 360, 80)
        Label1.SetBounds(10, 10, 340, 20)
        Label1.Text = "Téléchargement de la base interne en cours..."
        ProgressBar1.SetBounds(10, 40, 340, 22)
        Controls.AddRange(New Control() {Label1, ProgressBar1})
    End Sub

    Private Sub TelechargerBase_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        ' The flag stays set for the whole download and is cleared in Terminer, whether the
        ' download succeeded or not.
        Accueil.TELECHARGEMENT_EN_COURS = True
        ' The download goes to a .tmp file beside the base, so the current base stays untouched
        ' until the two are compared.
        Dim provisoire As String = Accueil.BaseInterne & ".tmp"
        Dim url As String = Accueil.AdresseServeur("bf")
        ' The download runs on a background thread, so the window keeps drawing, and that thread
        ' does not keep the process alive.
        Dim t As New Threading.Thread(Sub()
                                          Dim annuler As Boolean = False
                                          Dim reussi As Boolean = New Download(annuler).DownloadFile(url, provisoire)
                                          ' Terminer closes the form and shows dialogs, so it is
                                          ' sent back to the form's thread with BeginInvoke.
                                          BeginInvoke(Sub() Terminer(reussi, provisoire))
                                      End Sub) With {.IsBackground = True}
        t.Start()
    End Sub

    Private Sub Terminer(ByVal reussi As Boolean, ByVal provisoire As String)
        Accueil.TELECHARGEMENT_EN_COURS = False
        Close()
        Dim base As String = Accueil.BaseInterne
        If Not reussi Then
            MsgBox("Le téléchargement de la base interne a échoué." & vbCrLf & "Vérifiez votre connexion à Internet.", MsgBoxStyle.Exclamation, "Base interne")
        ElseIf File.Exists(base) AndAlso File.ReadAllBytes(base).SequenceEqual(File.ReadAllBytes(provisoire)) Then
            File.Delete(provisoire)
            MsgBox("Votre base interne est à jour.", MsgBoxStyle.Information, "Base interne")
        Else
            ' The new base replaces the old one, the temporary file is deleted, and ExtractTimbres
            ' is shown modally, owned by Accueil.
            File.Copy(provisoire, base, True)
            File.Delete(provisoire)
            ExtractTimbres.ShowDialog(Accueil)
        End If
    End Sub
End Class
