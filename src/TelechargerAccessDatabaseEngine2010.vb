Imports System.IO
Imports System.Net
Imports System.Threading

''' <summary>
''' Form that downloads the Access Database Engine installer into the temp "sc" folder, runs it,
''' waits for the engine to appear in the registry and then restarts the application.
''' </summary>
Public Class TelechargerAccessDatabaseEngine2010
    ''' <summary>
    ''' Downloaded builds the installer path from this name, so it must match the file name
    ''' hard-coded as the download target in Button1_Click, or the file is reported as missing.
    ''' </summary>
    Public NOM_FICHIER_EXE As String = "AccessDatabaseEngine.exe"
    Public tempPath As String = System.IO.Path.GetTempPath() & "sc\"
    Private WithEvents httpclient As WebClient
    Private Sub TelechargerAccessDatabaseEngine2010_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Sets TLS 1.2 for the whole process before any WebClient connection is opened.
        ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12
        ' Creates the "sc" folder in advance so that the download has a folder to write into.
        If Not My.Computer.FileSystem.DirectoryExists(IO.Path.GetTempPath() & "sc") Then Dim folder2 As IO.DirectoryInfo = New IO.DirectoryInfo(System.IO.Path.GetTempPath()) : folder2.CreateSubdirectory("sc") 'creation d'un sous repertoire
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' One download at a time: a second one would target the same file.
        Button1.Enabled = False
        TopMost = False
        Dim nom_file_exe As String
        ' A 64-bit OS with VERSION_OLE "12" gets the 2010 x64 installer, and any other 64-bit case
        ' gets the 2016 x64 one; a 32-bit OS always gets the x32 installer, whatever VERSION_OLE
        ' holds.
        If System.Environment.Is64BitOperatingSystem = True Then
            If (Accueil.VERSION_OLE = "12") Then
                nom_file_exe = "AccessDatabaseEngine_X64.exe"
                Accueil.EnvoyerPHP1("Demande_Telechargement_Access_Database_Engine_2010", "64bits")
            Else
                nom_file_exe = "accessdatabaseengine_2016_X64.exe"
                Accueil.EnvoyerPHP1("Demande_Telechargement_Access_Database_Engine_2016", "64bits")
            End If
        Else
            nom_file_exe = "AccessDatabaseEngine_x32.exe"
            Accueil.EnvoyerPHP1("Demande_Telechargement_Access_Database_Engine_2010", "32bits")
        End If

        httpclient = New WebClient()

        ' Both handlers are attached before the async download starts, so no progress or
        ' completion event is missed.
        AddHandler httpclient.DownloadFileCompleted, AddressOf Downloaded
        AddHandler httpclient.DownloadProgressChanged, AddressOf DownloadProgress

        ' telechargement
        Try
            ' Every variant is saved under the same local name. This Try only catches errors
            ' raised while starting the download; errors during the transfer reach Downloaded
            ' through e.Error.
            httpclient.DownloadFileAsync(New Uri("https://downloads.example/" & nom_file_exe), IO.Path.GetTempPath() & "sc\AccessDatabaseEngine.exe")
        Catch ex As Exception
            Accueil.EnvoyerPHP1("Erreur1_telechargement_Access_Database_Engine", ex.Message)
            MessageBox.Show("Erreur lors du téléchargement : " & ex.Message & vbNewLine & vbNewLine & " Veuillez " & "réessayer")
            End
        End Try
    End Sub
    ' element d'attente progress_bar
    Private Sub DownloadProgress(ByVal sender As Object, ByVal e As DownloadProgressChangedEventArgs)
        ' ProgressPercentage runs from 0 to 100, which fits the progress bar's default range.
        LabelPourcent.Text = e.ProgressPercentage & "%"
        ProgressBar1.Value = e.ProgressPercentage
    End Sub

    'fin de l'attente -> lancement de l'installation
    Private Sub Downloaded(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
        ' A failed download shows the message and then ends the whole application.
        If Not e.Error Is Nothing Then
            Dim message As String
            message = "Erreur lors du téléchargement : " & e.Error.Message & vbNewLine & vbNewLine & " Veuillez " & "réessayer"
            MessageBox.Show(message)
            Accueil.EnvoyerPHP1("Erreur2_telechargement_Access_Database_Engine", e.Error.Message)
            End
        End If

        If System.IO.File.Exists(IO.Path.GetTempPath() & "sc\" & NOM_FICHIER_EXE) Then
            Dim proc As ProcessStartInfo
            Dim args As String = "/passive /norestart"
            proc = New ProcessStartInfo()
            proc.FileName = IO.Path.GetTempPath() & "sc\" & NOM_FICHIER_EXE
            proc.Arguments = args
            proc.CreateNoWindow = True

            Try ' lancement procedure d'installation accessdatabasengine
                ' Process.Start returns without waiting for the installer to finish.
                Process.Start(proc)
                Accueil.EnvoyerPHP1("Lancement_Access_Database_Engine_REUSSI", "OK")
                ' Polling only happens when neither registry key is present yet; otherwise
                ' execution falls through to End with no restart.
                If Not (Accueil.registry_exist("SOFTWARE\Microsoft\Office\14.0\Access Connectivity Engine\Engines\ACE") Or Accueil.registry_exist("SOFTWARE\ODBC\ODBCINST.INI\Microsoft Access Driver (*.mdb, *.accdb)")) Then
                    Dim tt As Integer = 0
                    ' Checks every 2 seconds, at most 50 times (about 100 seconds), and blocks the
                    ' UI thread meanwhile.
                    While ((Not Access_Database_Engine_installe()) And (tt < 50))
                        Threading.Thread.Sleep(2000)
                        tt += 1
                    End While
                    ' The main form and this form are closed before the relaunch attempt, and End
                    ' below terminates the process.
                    Accueil.RESTAURE_EXIT = True
                    Accueil.Close()
                    Me.Close()
                    Try
                        ' Relaunches the application's own exe and records TL_INSTALL_OK only when
                        ' the engine is detected; any error here is swallowed.
                        If Access_Database_Engine_installe() Then
                            Process.Start(IO.Path.Combine(My.Application.Info.DirectoryPath, My.Application.Info.AssemblyName + ".exe"))
                            SaveSetting("DataWh", "ListItem", "TL_INSTALL_OK", "Y")
                        End If
                    Catch ex As Exception
                    End Try
                End If
            Catch ex As Exception
                Accueil.EnvoyerPHP1("Erreur3_lancement_Access_Database_Engine", ex.Message)
            End Try
        Else
            Accueil.EnvoyerPHP1("Erreur4_lancement_Access_Database_Engine", "Fichier_introuvable")
            MsgBox("Fichier inexistant ou altéré." & vbCrLf & "Essayez à nouveau.", MsgBoxStyle.Information, "Impossible de lire le fichier")
        End If
        End
    End Sub

    ''' <summary>
    ''' Returns True when either registry key exists, the same test as in Downloaded, and reports
    ''' only the positive result.
    ''' </summary>
    Private Function Access_Database_Engine_installe() As Boolean
        '---------------------------------------------------------
        ' retourne true si le moteur Access Database Engine est installé
        ' 14.0 est pour V2010
        '---------------------------------------------------------
        Dim version_max As Boolean = False
        If (Accueil.registry_exist("SOFTWARE\Microsoft\Office\14.0\Access Connectivity Engine\Engines\ACE") Or Accueil.registry_exist("SOFTWARE\ODBC\ODBCINST.INI\Microsoft Access Driver (*.mdb, *.accdb)")) Then
            version_max = True
            Accueil.EnvoyerPHP1("BOOLEAN-Access_Database_Engine_installe:" & version_max, "")
        End If
        Return version_max
    End Function
End Class
