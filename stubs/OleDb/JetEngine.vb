' Stand-in for the Access engine's compaction object (JRO.JetEngine), which the program creates
' with CreateObject: it writes a compacted copy of an SQLite database behind a connection string.
Imports Mono.Data.Sqlite

Namespace Global.JRO

    <System.Runtime.InteropServices.ProgId("JRO.JetEngine")>
    Public Class JetEngine

        Public Sub CompactDatabase(SourceConnection As String, DestConnection As String)
            Dim source As String = New System.Data.OleDb.OleDbConnection(SourceConnection).DataSource
            Dim destination As String = New System.Data.OleDb.OleDbConnection(DestConnection).DataSource
            If IO.File.Exists(destination) Then Throw New System.Data.OleDb.OleDbException("La base " & destination & " existe déjà.")
            Using cnx As New System.Data.OleDb.OleDbConnection(SourceConnection)
                cnx.Open()
                Using cmd As New System.Data.OleDb.OleDbCommand("VACUUM INTO ?", cnx)
                    cmd.Parameters.AddWithValue("@destination", destination)
                    cmd.ExecuteNonQuery()
                End Using
            End Using
        End Sub
    End Class
End Namespace
