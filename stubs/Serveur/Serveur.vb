' Stand-in for the publisher's web server (Accueil's SUFFIX_URL), on this machine: it records the
' usage reports that the program sends (rapport.php, into rapports.txt) and serves the files of
' its folder (version.txt, the new version's installer, the internal base bf, web pages). At its
' start it points the program at itself through the setting SUFFIX_URL, and makes the internal
' base from bf.sql when its folder has none.
Imports System.IO
Imports System.Net
Imports Microsoft.VisualBasic

Public Module Serveur
    Public Const PortParDefaut As Integer = 8471
    Private ReadOnly verrou As New Object()

    ' mono Serveur.exe [folder] [port]
    Sub Main(args As String())
        Dim dossier As String = If(args.Length > 0, args(0), Directory.GetCurrentDirectory())
        Dim port As Integer = If(args.Length > 1, CInt(args(1)), PortParDefaut)
        Demarrer(dossier, port)
        Console.WriteLine("Serveur sur http://127.0.0.1:" & port & "/, dossier " & Path.GetFullPath(dossier))
        Threading.Thread.Sleep(Threading.Timeout.Infinite)
    End Sub

    ' Serves dossier until the listener that it returns is stopped.
    Public Function Demarrer(dossier As String, Optional port As Integer = PortParDefaut) As HttpListener
        Directory.CreateDirectory(dossier)
        Dim base As String = Path.Combine(dossier, "bf")
        If Not File.Exists(base) Then
            Using cnx As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & base), cmd As New Mono.Data.Sqlite.SqliteCommand(File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "bf.sql")), cnx)
                cnx.Open()
                cmd.ExecuteNonQuery()
            End Using
        End If
        Dim ecoute As New HttpListener()
        ecoute.Prefixes.Add("http://127.0.0.1:" & port & "/")
        ecoute.Start()
        SaveSetting("DataWh", "ListItem", "SUFFIX_URL", "127.0.0.1:" & port)
        Dim t As New Threading.Thread(Sub() Servir(ecoute, dossier)) With {.IsBackground = True}
        t.Start()
        Return ecoute
    End Function

    Private Sub Servir(ecoute As HttpListener, dossier As String)
        While ecoute.IsListening
            Dim contexte As HttpListenerContext
            Try
                contexte = ecoute.GetContext()
            Catch ex As Exception
                Exit While
            End Try
            Try
                Repondre(contexte, dossier)
            Catch ex As Exception
                contexte.Response.Abort()
            End Try
        End While
    End Sub

    Private Sub Repondre(contexte As HttpListenerContext, dossier As String)
        Dim requete As HttpListenerRequest = contexte.Request
        Dim reponse As HttpListenerResponse = contexte.Response
        Dim nom As String = Uri.UnescapeDataString(requete.Url.AbsolutePath.TrimStart("/"c))
        Dim fichier As String = Path.Combine(dossier, nom)
        Dim corps As Byte()
        If nom = "rapport.php" Then
            SyncLock verrou
                File.AppendAllText(Path.Combine(dossier, "rapports.txt"), requete.QueryString("evenement") & vbTab & requete.QueryString("detail") & vbLf)
            End SyncLock
            corps = Text.Encoding.UTF8.GetBytes("OK")
        ElseIf nom = "" Then
            corps = Text.Encoding.UTF8.GetBytes("OK")
        ElseIf Not nom.Contains("..") AndAlso File.Exists(fichier) Then
            If nom.EndsWith(".html") OrElse nom.EndsWith(".php") Then reponse.ContentType = "text/html; charset=utf-8"
            corps = File.ReadAllBytes(fichier)
        Else
            reponse.StatusCode = 404
            corps = Text.Encoding.UTF8.GetBytes("Introuvable : " & nom)
        End If
        reponse.ContentLength64 = corps.Length
        reponse.OutputStream.Write(corps, 0, corps.Length)
        reponse.Close()
    End Sub
End Module
