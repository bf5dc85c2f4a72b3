#Region "Imports"
Imports System.Net
Imports System.IO
#End Region

Public Class Download
    ''' <summary>
    ''' Permet de télécharger un fichier à partir de son URL directe.
    ''' </summary>

    ''' <summary>
    ''' Event lancé lorsque le téléchargement est terminé
    ''' </summary>
    Public Event DownloadCompleted(ByVal sender As Object, ByVal e As EventArgs)

    ''' <summary>
    ''' Event lancé lorsque le téléchargement ne peut démarrer
    ''' (exemple:probleme de connexion avec le serveur)
    ''' </summary>
    Public Event DownloadEchec(ByVal sender As Object, ByVal e As EventArgs)

    ''' <summary>
    ''' Event lancé lorsque le téléchargement est annulé
    ''' </summary>
    Public Event DownloadCancelled(ByVal sender As Object, ByVal e As EventArgs)

    ''' <summary>
    ''' Event lancé lorsque une exception est détectée
    ''' </summary>
    Public Event DownloadError(ByVal sender As Object, ByVal e As EventArgs)


    Private _LastException As Exception = Nothing

    ''' <summary>
    ''' La dernière exception lancée
    ''' </summary>
    Public Property LastException As Exception
        Get
            Return _LastException
        End Get
        Private Set(ByVal value As Exception)
            _LastException = value
        End Set
    End Property

    Private _abort As Boolean = False
    'Constructeur
    Public Sub New(ByRef abort As Boolean)
        _abort = abort
    End Sub

    ''' <summary>
    ''' Permet d'annuler un téléchargement en cours
    ''' </summary>
    Public Property abort As Boolean
        Get
            Return _abort
        End Get
        Set(ByVal value As Boolean)
            _abort = value

        End Set
    End Property

    ''' <summary>
    ''' Clears abort on entry, so a cancel set before the call is ignored. Returns True only after
    ''' DownloadCompleted.
    ''' </summary>
    Public Function DownloadFile(ByVal url As String, ByVal targetFile As String)
        'Permet de vérifier que la version du .NET Framework est compatible avec les protocoles de sécurité
        ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12

        'Réinitialise le booléen d'annulation sur la valeur false
        _abort = False

        Dim fs As Stream = Nothing
        Dim ns As Stream = Nothing
        Try
            'On créé une requete à partir de l'url passé en paramètre
            Dim myfReq As HttpWebRequest
            myfReq = CType(WebRequest.Create(url), HttpWebRequest)
            With myfReq
                .Method = "GET"
            End With

            'On lance cette requete, en l'écoutant
            Dim myfResp As HttpWebResponse
            ' Error statuses make GetResponse throw a WebException, which lands in the Catch below
            ' rather than in DownloadEchec.
            myfResp = CType(myfReq.GetResponse(), HttpWebResponse)
            If myfResp.StatusCode = HttpStatusCode.OK Then ' Si l'on peut se connecter
                'On récupère la taille du fichier
                Dim fileSize As Long = myfResp.ContentLength

                ns = myfResp.GetResponseStream()

                'Lecture du HttpReponse
                Dim brResponse As New BinaryReader(ns)

                ' An existing file is removed before the new one is created. If that fails,
                ' DownloadError is raised and nothing is written.
                If File.Exists(targetFile) Then
                    'Suppression du fichier côté client, si il existe déjà
                    Try
                        File.Delete(targetFile)
                    Catch ex As Exception
                        LastException = ex
                        RaiseEvent DownloadError(Me, New EventArgs())
                        Return False
                    End Try
                End If

                'Ecriture du HttpResponse
                fs = File.Create(targetFile)
                Dim brFichier As New BinaryWriter(fs)

                'Pour suivre le pourcentage
                Dim DejaLu As Long = 0

                ' ContentLength is -1 when the server sends no length. DejaLu never equals it
                ' then, so the loop ends only when Read returns 0.
                While Not DejaLu = fileSize 'Tant que la valeur DejaLu(Lu) n'est pas égale à la cible (taille du fichier)
                    'On créé une nouvelle variable afin de stocker les futurs données
                    Dim data() As Byte
                    ReDim data(8191)
                    'Lit et supprime octet par octet,
                    'Renvoie le nombre d'octets lus
                    Dim octetsLus As Integer = brResponse.Read(data, 0, 8192) 'Nombre d'octets lus toutes les 8192 octets
                    If octetsLus = 0 Then Exit While 'Fin du flux

                    'Ecriture
                    brFichier.Write(data, 0, octetsLus)
                    DejaLu = DejaLu + octetsLus 'On récupère la valeur des octets lus

                    ' Example: 4096 of 10000 bytes gives 40.96.
                    Dim pourcent As Double = Math.Round((DejaLu / fileSize) * 100, 2)

                    ' Abort is checked only after a block has been written, so a cancel takes
                    ' effect within one more 8192-byte read. The partial file is deleted before
                    ' DownloadCancelled is raised.
                    If _abort = True Then 'Si téléchargement annulé
                        fs.Close()
                        fs.Dispose()

                        File.Delete(targetFile)
                        RaiseEvent DownloadCancelled(Me, New EventArgs())
                        Return False
                    End If
                End While
                RaiseEvent DownloadCompleted(Me, New EventArgs())
                Return True
            Else
                myfResp.Close()
                RaiseEvent DownloadEchec(Me, New EventArgs())
                Return False
            End If
        Catch ex As Exception
            ' Failures here raise no event; the caller gets False and reads LastException.
            LastException = ex
            Return False
        Finally
            ' Runs on every exit, including the early Returns, so both streams are released.
            If Not fs Is Nothing Then
                fs.Close()
                fs.Dispose()
            End If
            If Not ns Is Nothing Then
                ns.Close()
                ns.Dispose()
            End If
        End Try
    End Function

End Class
