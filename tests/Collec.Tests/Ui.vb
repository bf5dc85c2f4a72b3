Imports System.Windows.Forms

' Runs the program's forms as a user would: on a thread of their own, with the dialogs that
' open on the way answered by the test.
Public Module Ui

    ' The program's settings (but the server's address), its data folder and its default forms start empty.
    Public Sub FreshSettings()
        Try
            DeleteSetting("DataWh")
        Catch ex As Exception
        End Try
        ' The publisher's server is its stand-in's address, where nothing answers unless a test starts it.
        SaveSetting("DataWh", "ListItem", "SUFFIX_URL", "127.0.0.1:" & Global.Serveur.Serveur.PortParDefaut)
        Dim data As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "Collection Timbres")
        If IO.Directory.Exists(data) Then IO.Directory.Delete(data, True)
        ' A user's home has a desktop, where Mono's file dialogs may open.
        IO.Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory))
    End Sub

    ' Runs body on a new STA thread with its own default forms; each form that opens meanwhile
    ' is given to answer (which returns True once it has dealt with it) and its title recorded.
    Public Function RunUi(body As Action, Optional answer As Func(Of Form, Boolean) = Nothing, Optional seconds As Integer = 60) As List(Of String)
        Dim opened As New List(Of String)
        Dim failure As Exception = Nothing
        Dim t As New Threading.Thread(
            Sub()
                Dim known As New HashSet(Of Form)
                Dim seen As New HashSet(Of Form)
                Dim timer As New Timer() With {.Interval = 100}
                AddHandler timer.Tick,
                    Sub()
                        ' A dialog shown again (the same default form, which Mono leaves out of
                        ' OpenForms) is answered again.
                        known.RemoveWhere(Function(k) Not k.Visible)
                        seen.UnionWith(Application.OpenForms.Cast(Of Form))
                        For Each f As Form In seen.ToList()
                            If known.Contains(f) OrElse f.IsDisposed OrElse Not f.Visible OrElse Not f.IsHandleCreated Then Continue For
                            known.Add(f)
                            If TypeOf f Is Collec.Accueil Then Continue For
                            Dim titre As String = f.Text
                            Console.WriteLine("dialog: " & titre & " | " & String.Join(" ", All(f).Select(Function(c) c.Text)))
                            ' Answered from the message loop, so that a dialog it opens is answered too.
                            f.BeginInvoke(Sub()
                                              Try
                                                  If answer IsNot Nothing AndAlso answer(f) Then
                                                      opened.Add(titre)
                                                      If Not f.Visible Then known.Remove(f)
                                                  Else
                                                      known.Remove(f)
                                                  End If
                                              Catch ex As Exception
                                                  ' A failed answer fails the test rather than leaving the dialog open.
                                                  If failure Is Nothing Then failure = ex
                                                  f.Close()
                                              End Try
                                          End Sub)
                        Next
                    End Sub
                timer.Start()
                Try
                    body()
                Catch ex As Exception
                    If failure Is Nothing Then failure = ex
                End Try
                timer.Stop()
                For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                    f.Dispose()
                Next
            End Sub)
        t.SetApartmentState(Threading.ApartmentState.STA)
        t.Start()
        If Not t.Join(seconds * 1000) Then
            ' The forms left open are closed, so that the next test's thread is not held up.
            For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                Try
                    f.BeginInvoke(Sub() f.Close())
                Catch ex As Exception
                End Try
            Next
            t.Join(10000)
            Throw New TimeoutException("The forms did not finish: " & String.Join(", ", opened))
        End If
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

    ' What the program hands to the desktop's opener (xdg-open, reached through the shell's
    ' stand-in), one line each; the test's own opener only records them.
    Public Function Ouvertures() As List(Of String)
        Dim dossier As String = IO.Path.Combine(IO.Path.GetTempPath(), "collec-opener")
        Dim journal As String = IO.Path.Combine(dossier, "ouvertures.txt")
        If Not IO.File.Exists(IO.Path.Combine(dossier, "xdg-open")) Then
            IO.Directory.CreateDirectory(dossier)
            IO.File.WriteAllText(IO.Path.Combine(dossier, "xdg-open"), "#!/bin/sh" & vbLf & "echo ""$1"" >> '" & journal & "'" & vbLf)
            Process.Start("chmod", "+x " & IO.Path.Combine(dossier, "xdg-open")).WaitForExit()
        End If
        If Not Environment.GetEnvironmentVariable("PATH").StartsWith(dossier) Then Environment.SetEnvironmentVariable("PATH", dossier & ":" & Environment.GetEnvironmentVariable("PATH"))
        Return If(IO.File.Exists(journal), IO.File.ReadAllLines(journal).ToList(), New List(Of String))
    End Function

    Public Sub EffacerOuvertures()
        Ouvertures()
        IO.File.Delete(IO.Path.Combine(IO.Path.GetTempPath(), "collec-opener", "ouvertures.txt"))
    End Sub

    ' The program's file that a restart ran (a copy from this folder, found among this machine's
    ' processes), once that copy has lived a few seconds; the copy is then ended, so
    ' that the next test has the database to itself.
    Public Function Redemarrage() As String
        Dim fin As Date = Now.AddSeconds(20)
        While Now < fin
            For Each dossier As String In IO.Directory.GetDirectories("/proc")
                Dim ligne As String = ""
                Try
                    ligne = IO.File.ReadAllText(IO.Path.Combine(dossier, "cmdline"))
                Catch ex As Exception
                End Try
                Dim args() As String = ligne.Split(ChrW(0))
                If args.Length < 2 OrElse Not args(1).StartsWith(AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c)) Then Continue For
                Threading.Thread.Sleep(3000)
                Dim vivant As Boolean = IO.Directory.Exists(dossier)
                If vivant Then Process.GetProcessById(CInt(IO.Path.GetFileName(dossier))).Kill()
                Return If(vivant, args(1), "ended: " & args(1))
            Next
            Threading.Thread.Sleep(200)
        End While
        Return ""
    End Function

    ' Answers a file dialog as a user does: the path typed in its file name box, then Open.
    Public Function Choisir(f As Form, chemin As String) As Boolean
        All(f).Last(Function(c) c.GetType() Is GetType(ComboBox)).Text = chemin
        CType(f.AcceptButton, Button).PerformClick()
        Return True
    End Function

    ' The text of a message box (Mono draws it and keeps it in msgbox_text).
    Public Function Message(f As Form) As String
        Dim champ = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Return If(champ Is Nothing, "", CStr(champ.GetValue(f)))
    End Function

    Public Function All(c As Control) As IEnumerable(Of Control)
        Dim list As New List(Of Control)
        For Each child As Control In c.Controls
            list.Add(child)
            list.AddRange(All(child))
        Next
        Return list
    End Function

    ' Types into a field as a user does: the field takes the focus, then gets the text.
    Public Sub Saisir(c As Control, texte As String)
        c.Focus()
        c.Text = texte
        Pump(2)
    End Sub

    ' A click of the mouse on a control, as the user's mouse gives it to the control.
    Public Sub Souris(c As Control, type As Type, bouton As MouseButtons, x As Integer, y As Integer)
        For Each m In {"OnMouseMove", "OnMouseDown", "OnMouseUp", "OnMouseClick"}
            type.GetMethod(m, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, {New MouseEventArgs(bouton, 1, x, y, 0)})
        Next
    End Sub

    ' Runs a handler of the form as its event would (for events a test cannot raise).
    Public Sub Appeler(f As Form, methode As String, ParamArray args() As Object)
        f.GetType().GetMethod(methode, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance).Invoke(f, args)
    End Sub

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

' The database of a fresh start, filled by the test before the program opens it.
Public Module Base

    Public ReadOnly Property Dossier As String
        Get
            Return IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "Collection Timbres", "Data")
        End Get
    End Property

    Public ReadOnly Property Connexion As String
        Get
            Return "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & IO.Path.Combine(Dossier, "DataDBNV.mdb")
        End Get
    End Property

    ' Fresh settings and a fresh database holding count records numbered from 1 in collection.
    Public Sub Preparer(Optional count As Integer = 0, Optional collection As String = "Collection Demo")
        FreshSettings()
        IO.Directory.CreateDirectory(Dossier)
        IO.File.Copy(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "DataDBNV.mdb"), IO.Path.Combine(Dossier, "DataDBNV.mdb"))
        Ajouter(collection, 1, count)
    End Sub

    Public Sub Ajouter(collection As String, premier As Integer, count As Integer, Optional pays As String = "France")
        Dim a As New Collec.MonnaieDBDataSetTableAdapters.MonnaieTableAdapter()
        a.Connection.ConnectionString = Connexion
        For i As Integer = premier To premier + count - 1
            a.InsertDepuisExcel_2SansDate(i, collection, "Timbre " & i, pays, "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", 1, 0, 0, "", "", "", 1, 0)
        Next
        Dim s As New Collec.MonnaieDBDataSetTableAdapters.SequenceTableAdapter()
        s.Connection.ConnectionString = Connexion
        If Not s.MaxSeq(collection).HasValue Then s.CreerNewCollection(0, collection, "")
        If count > 0 Then s.MettreAJourSequence(premier + count - 1, collection)
    End Sub

    ' The numbers of a collection's records, as the database holds them, in order.
    Public Function Numeros(collection As String) As List(Of Integer)
        Dim ds As New Collec.MonnaieDBDataSet()
        Dim a As New Collec.MonnaieDBDataSetTableAdapters.MonnaieTableAdapter()
        a.Connection.ConnectionString = Connexion
        a.FillByCOLLECTYPE(ds.Monnaie, collection)
        Return ds.Monnaie.Rows.Cast(Of DataRow).Select(Function(r) If(IsDBNull(r("Seq")), 0, CInt(r("Seq")))).OrderBy(Function(n) n).ToList()
    End Function

    Public Function Valeur(sql As String, ParamArray values() As Object) As Object
        Return Executer(Connexion, sql, values)
    End Function

    ' Runs sql on the database of connexion through the engine stand-in.
    Public Function Executer(connexion As String, sql As String, ParamArray values() As Object) As Object
        Dim c As Common.DbConnection = Activator.CreateInstance(GetType(Collec.MonnaieDBDataSet).Assembly.GetType("System.Data.OleDb.OleDbConnection"), connexion)
        c.Open()
        Try
            Dim cmd As Object = Activator.CreateInstance(GetType(Collec.MonnaieDBDataSet).Assembly.GetType("System.Data.OleDb.OleDbCommand"), sql, c)
            For Each v As Object In values
                cmd.Parameters.AddWithValue("?", v)
            Next
            Return If(sql.StartsWith("SELECT"), cmd.ExecuteScalar(), cmd.ExecuteNonQuery())
        Finally
            c.Close()
        End Try
    End Function
End Module
