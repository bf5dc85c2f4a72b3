Imports System.IO

' The publisher's server (SUFFIX_URL): the usage reports, the new version, the internal base.
Partial Public Class Accueil
    Inherits System.Windows.Forms.Form

    ' The usage reports: an event and its detail. They never hold the program up for long nor
    ' fail it, as the server may be absent; EnvoyerPHP1 and EnvoyerPHP2 wait for the answer two
    ' seconds at most, EnvoyerPHP_async does not wait.
    Public Sub EnvoyerPHP1(ByVal evenement As String, ByVal detail As Object)
        EnvoyerRapport(evenement, detail).Wait(2000)
    End Sub

    Public Sub EnvoyerPHP2(ByVal evenement As String, ByVal detail As Object)
        EnvoyerRapport(evenement, detail).Wait(2000)
    End Sub

    Public Sub EnvoyerPHP_async(ByVal evenement As String, ByVal detail As Object)
        EnvoyerRapport(evenement, detail)
    End Sub

    Private Function EnvoyerRapport(ByVal evenement As String, ByVal detail As Object) As Task
        Dim url As String = AdresseServeur("rapport.php") & "?evenement=" & Uri.EscapeDataString(evenement) & "&detail=" & Uri.EscapeDataString(Convert.ToString(detail)) & "&version=" & VERSION_COURANTE
        Return Task.Run(Sub()
                            Try
                                Using client As New Net.WebClient()
                                    client.DownloadString(url)
                                End Using
                            Catch ex As Exception
                            End Try
                        End Sub)
    End Function

    Function AdresseServeur(ByVal fichier As String) As String
        Return "http://" & SUFFIX_URL & "/" & fichier
    End Function

    ' The server's version.txt names the current version; a newer one than VERSION_COURANTE is
    ' kept in NEW_VERSION and announced in the status bar.
    Sub Verif_VersionDisponible_asynchroneNEW()
        Task.Run(Sub()
                     Try
                         Dim version As String
                         Using client As New Net.WebClient()
                             version = client.DownloadString(AdresseServeur("version.txt")).Trim()
                         End Using
                         If Val(version) > Val(VERSION_COURANTE) Then
                             BeginInvoke(Sub()
                                             NEW_VERSION = version
                                             ToolStripNewVersionDispo.Visible = True
                                         End Sub)
                         End If
                     Catch ex As Exception
                     End Try
                 End Sub)
    End Sub

    ' The new version's installer is downloaded into the temporary folder, for the user to run.
    Private Sub ToolStripNewVersionDispo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripNewVersionDispo.Click
        Dim dossier As String = Path.Combine(Path.GetTempPath(), "sc")
        Directory.CreateDirectory(dossier)
        Dim fichier As String = Path.Combine(dossier, "Setup-Collec-" & NEW_VERSION & ".exe")
        Dim annuler As Boolean = False
        Cursor = Cursors.WaitCursor
        Dim reussi As Boolean = New Download(annuler).DownloadFile(AdresseServeur("Setup-Collec.exe"), fichier)
        Cursor = Cursors.Default
        If reussi Then
            MsgBox("La version " & NEW_VERSION & " a été téléchargée :" & vbCrLf & fichier & vbCrLf & "Fermez le programme, puis lancez ce fichier pour l'installer.", MsgBoxStyle.Information, "Nouvelle version")
        Else
            MsgBox("Le téléchargement de la nouvelle version a échoué." & vbCrLf & "Vérifiez votre connexion à Internet.", MsgBoxStyle.Exclamation, "Nouvelle version")
        End If
    End Sub

    ' The internal base, Report\bf, as the server serves it.
    Friend ReadOnly Property BaseInterne As String
        Get
            Return Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "Collection Timbres", "Report", "bf")
        End Get
    End Property

    Friend ReadOnly Property ConnexionBaseInterne As String
        Get
            Return "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & BaseInterne & ";Jet OLEDB:Database Password=<database-password>;"
        End Get
    End Property

    ' A newer base on the server replaces the current one.
    Private Sub VérifierLaPrésenceDuneNouvelleVersionToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles VérifierLaPrésenceDuneNouvelleVersionToolStripMenuItem.Click
        If IsConnectedToInternet() = False Then
            MsgBox("veuillez vous connecter à Internet afin de télécharger la base de données interne")
        Else
            TelechargerBase.Show(Me)
        End If
    End Sub

    Private Sub SupprimerToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SupprimerToolStripMenuItem.Click
        If Not File.Exists(BaseInterne) Then
            MsgBox("Aucune base interne n'est installée.")
        ElseIf MsgBox("Supprimer la base interne ?" & vbCrLf & "Elle pourra être téléchargée à nouveau.", MsgBoxStyle.YesNo, "Base interne") = MsgBoxResult.Yes Then
            File.Delete(BaseInterne)
        End If
    End Sub

    ' [internet] The publisher's server answers.
    Function IsConnectedToInternet() As Boolean
        Return accespageTimeOut(AdresseServeur(""), 3000)
    End Function
End Class
