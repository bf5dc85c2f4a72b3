' Stand-in for the WebView2 browser control (Microsoft.Web.WebView2), whose renderer cannot run
' here: the members that Collec calls. It fetches the page over HTTP and shows it as text.
Imports System.Net
Imports System.Text.RegularExpressions
Imports System.Windows.Forms

Namespace Global.Microsoft.Web.WebView2.Core

    Public Class CoreWebView2
        Public Property DocumentTitle As String = ""
        Public Property Source As String = ""
    End Class

    Public Class CoreWebView2NavigationCompletedEventArgs
        Inherits EventArgs
        Public Property IsSuccess As Boolean
        Public Property HttpStatusCode As Integer
    End Class
End Namespace

Namespace Global.Microsoft.Web.WebView2.WinForms

    Public Class WebView2
        Inherits TextBox

        Public Event NavigationCompleted As EventHandler(Of Core.CoreWebView2NavigationCompletedEventArgs)
        Private _source As Uri

        Public Sub New()
            Multiline = True
            [ReadOnly] = True
            ScrollBars = ScrollBars.Vertical
        End Sub

        Public ReadOnly Property CoreWebView2 As Core.CoreWebView2

        ' Setting it loads the page; NavigationCompleted tells how it went.
        Public Property Source As Uri
            Get
                Return _source
            End Get
            Set(value As Uri)
                _source = value
                ' Navigation here runs synchronously, so NavigationCompleted is raised before the
                ' Source setter returns. WebView2 navigates asynchronously and raises that event
                ' later.
                Naviguer()
            End Set
        End Property

        Private Sub Naviguer()
            If _CoreWebView2 Is Nothing Then _CoreWebView2 = New Core.CoreWebView2()
            CoreWebView2.Source = _source.ToString()
            CoreWebView2.DocumentTitle = ""
            Dim resultat As New Core.CoreWebView2NavigationCompletedEventArgs()
            Try
                Using reponse As HttpWebResponse = CType(WebRequest.Create(_source).GetResponse(), HttpWebResponse), lecteur As New IO.StreamReader(reponse.GetResponseStream(), System.Text.Encoding.UTF8)
                    Dim page As String = lecteur.ReadToEnd()
                    resultat.HttpStatusCode = reponse.StatusCode
                    resultat.IsSuccess = True
                    ' The title is taken only from the first title tag, and scripts never run. A
                    ' real WebView2 would also reflect titles that scripts set.
                    CoreWebView2.DocumentTitle = WebUtility.HtmlDecode(Regex.Match(page, "<title[^>]*>(.*?)</title>", RegexOptions.Singleline Or RegexOptions.IgnoreCase).Groups(1).Value.Trim())
                    page = Regex.Replace(page, "<(script|style|title)[^>]*>.*?</\1>", "", RegexOptions.Singleline Or RegexOptions.IgnoreCase)
                    Text = WebUtility.HtmlDecode(Regex.Replace(Regex.Replace(page, "<[^>]+>", " "), "\s+", " ").Trim())
                End Using
            Catch ex As WebException
                If TypeOf ex.Response Is HttpWebResponse Then resultat.HttpStatusCode = CType(ex.Response, HttpWebResponse).StatusCode
                Text = ex.Message
            End Try
            RaiseEvent NavigationCompleted(Me, resultat)
        End Sub
    End Class
End Namespace
