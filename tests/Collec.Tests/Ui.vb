Imports System.Windows.Forms

' Runs the program's forms as a user would: on a thread of their own, with the dialogs that
' open on the way answered by the test.
Public Module Ui

    ' The program's settings, its data folder and its default forms start empty.
    Public Sub FreshSettings()
        Try
            DeleteSetting("DataWh")
        Catch ex As Exception
        End Try
        Dim data As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "Collection Timbres")
        If IO.Directory.Exists(data) Then IO.Directory.Delete(data, True)
    End Sub

    ' Runs body on a new STA thread with its own default forms; each form that opens meanwhile
    ' is given to answer (which returns True once it has dealt with it) and its title recorded.
    Public Function RunUi(body As Action, Optional answer As Func(Of Form, Boolean) = Nothing, Optional seconds As Integer = 120) As List(Of String)
        Dim opened As New List(Of String)
        Dim failure As Exception = Nothing
        Dim t As New Threading.Thread(
            Sub()
                Dim known As New HashSet(Of Form)
                Dim timer As New Timer() With {.Interval = 100}
                AddHandler timer.Tick,
                    Sub()
                        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                            If known.Contains(f) OrElse Not f.Visible Then Continue For
                            If TypeOf f Is Collec.Accueil Then known.Add(f) : Continue For
                            If answer IsNot Nothing AndAlso answer(f) Then
                                known.Add(f)
                                opened.Add(f.Text)
                            End If
                        Next
                    End Sub
                timer.Start()
                Try
                    body()
                Catch ex As Exception
                    failure = ex
                End Try
                timer.Stop()
                For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                    f.Dispose()
                Next
            End Sub)
        t.SetApartmentState(Threading.ApartmentState.STA)
        t.Start()
        If Not t.Join(seconds * 1000) Then Throw New TimeoutException("The forms did not finish.")
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
        Return opened
    End Function

    ' Clicks the button of a message box or form whose text is one of texts.
    Public Function Click(f As Form, ParamArray texts() As String) As Boolean
        For Each b As Button In All(f).OfType(Of Button)()
            If texts.Any(Function(x) String.Equals(b.Text.Replace("&", ""), x, StringComparison.OrdinalIgnoreCase)) Then
                b.PerformClick()
                Return True
            End If
        Next
        Return False
    End Function

    Public Function All(c As Control) As IEnumerable(Of Control)
        Dim list As New List(Of Control)
        For Each child As Control In c.Controls
            list.Add(child)
            list.AddRange(All(child))
        Next
        Return list
    End Function

    ' Lets the form's pending events (Shown, painting) run.
    Public Sub Pump(Optional times As Integer = 20)
        For i As Integer = 1 To times
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Next
    End Sub

    ' The main form as the program starts it: the default instance, shown, its Load run.
    Public Function Start() As Collec.Accueil
        Dim f As Collec.Accueil = Collec.My.MyProject.Forms.Accueil
        f.Show()
        Pump()
        Return f
    End Function
End Module
