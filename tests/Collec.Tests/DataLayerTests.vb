Imports Collec.MonnaieDBDataSetTableAdapters

' The adapters' queries and the engine stand-in's behaviours, on a fresh copy of the shipped database.
Public Class DataLayerTests
    Implements IDisposable

    ''' <summary>
    ''' Each test instance gets its own uniquely named copy in the temp folder, so no two tests
    ''' write to the same database file.
    ''' </summary>
    Private ReadOnly file As String = IO.Path.Combine(IO.Path.GetTempPath(), "collec-" & Guid.NewGuid().ToString("N") & ".mdb")
    Private ReadOnly cnx As String

    Public Sub New()
        IO.File.Copy(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "DataDBNV.mdb"), file)
        ' Forward slashes, as in a Unix temp path, are turned into backslashes for the Data
        ' Source.
        cnx = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & file.Replace("/", "\") & ";Jet OLEDB:Database Password=x"
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        IO.File.Delete(file)
    End Sub

    ''' <summary>
    ''' Each call builds a fresh adapter and points it at this test's copy in place of the
    ''' connection string built into the adapter.
    ''' </summary>
    Private Function Adapter() As MonnaieTableAdapter
        Dim a As New MonnaieTableAdapter()
        a.Connection.ConnectionString = cnx
        Return a
    End Function

    ' The stand-in's classes, compiled into Collec, share their names with System.Data's.
    Private Shared Function OleDb(name As String, ParamArray args() As Object) As Object
        Return Activator.CreateInstance(GetType(Collec.MonnaieDBDataSet).Assembly.GetType("System.Data.OleDb." & name), args)
    End Function

    ''' <summary>
    ''' Runs one statement with the values bound in order; text that starts with "SELECT"
    ''' (case-sensitive) returns its single scalar, anything else the count of affected rows.
    ''' </summary>
    Private Function Run(sql As String, ParamArray values() As Object) As Object
        Using c As Common.DbConnection = OleDb("OleDbConnection", cnx)
            c.Open()
            Dim cmd As Object = OleDb("OleDbCommand", sql, c)
            For Each v As Object In values
                ' Every parameter is named @x, so only the order of the values can match them to
                ' the placeholders.
                cmd.Parameters.AddWithValue("@x", v)
            Next
            Return If(sql.StartsWith("SELECT"), cmd.ExecuteScalar(), cmd.ExecuteNonQuery())
        End Using
    End Function

    Private Sub AddRecord(seq As Integer, collection As String, pays As String, Optional possession As Integer = 0, Optional designation As String = "")
        ' Most text fields are passed empty; the designation goes in third place and possession
        ' next to last.
        Adapter().InsertDepuisExcel_2SansDate(seq, collection, designation, pays, "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", 1, 0, 0, "", "", "", possession, 0)
    End Sub

    <Fact>
    Public Sub SequenceNumbersEachCollection()
        Dim seq As New SequenceTableAdapter()
        seq.Connection.ConnectionString = cnx
        ' The shipped database has a Sequence row at 0 for Collection Demo and none for Autre,
        ' whose MaxSeq therefore has no value.
        Assert.Equal(0, seq.MaxSeq("Collection Demo").Value)
        Assert.False(seq.MaxSeq("Autre").HasValue)
        seq.CreerNewCollection(0, "Autre", "")
        seq.MettreAJourSequence(5, "Autre")
        ' The lookup ignores case: "autre" finds the row created as "Autre" and updated to 5.
        Assert.Equal(5, seq.MaxSeq("autre").Value)
        Dim ds As New Collec.MonnaieDBDataSet()
        seq.Fill(ds.Sequence)
        ' Two rows in all: Collection Demo's and the new one for Autre.
        Assert.Equal(2, ds.Sequence.Rows.Count)
    End Sub

    <Fact>
    Public Sub FillsFiltersAndCounts()
        ' Three records: two in A, with France and Belgique, and one in B, also with France.
        AddRecord(1, "A", "France", 1, "Marianne")
        AddRecord(2, "A", "Belgique", 0, "Lion")
        AddRecord(1, "B", "France")
        Dim a As MonnaieTableAdapter = Adapter()
        Dim ds As New Collec.MonnaieDBDataSet()
        a.FillByCOLLECTYPE(ds.Monnaie, "A")
        Assert.Equal(2, ds.Monnaie.Rows.Count)
        ' The country filter ignores case and is limited to collection A, so B's France record is
        ' left out: one row.
        a.FillByPays(ds.Monnaie, "france", "A")
        Assert.Equal(1, ds.Monnaie.Rows.Count)
        a.FillByPossession(ds.Monnaie, 0, "A")
        ' Only Lion was added with possession 0.
        Assert.Equal("Lion", ds.Monnaie.Rows(0)("Particularite"))
        ' % is the wildcard, so "Mar%" matches Marianne alone.
        a.FillByParticularite(ds.Monnaie, "Mar%", "A")
        Assert.Equal(1, ds.Monnaie.Rows.Count)
        ' 0 and 1 take either possession; the text criteria "%" take anything, NULL included.
        a.FillByRequeteComplexe(ds.Monnaie, "%", 0, 1, "%", "%", "%", 0, 1, "%", "%", "A")
        Assert.Equal(2, ds.Monnaie.Rows.Count)
        ' A possession range of 1 to 1 keeps only Marianne.
        a.FillByRequeteComplexe(ds.Monnaie, "%", 1, 1, "%", "%", "%", 0, 1, "%", "%", "A")
        Assert.Equal(1, ds.Monnaie.Rows.Count)
        a.FillByAll(ds.Monnaie)
        Assert.Equal(3, ds.Monnaie.Rows.Count)
        ' CountDeMonnaie counts every collection (3); CountCollecType and ScalarQuery count A only
        ' (2).
        Assert.Equal(3, CInt(a.CountDeMonnaie()))
        Assert.Equal(2, CInt(a.CountCollecType("A")))
        Assert.Equal(2, CInt(a.ScalarQuery("A")))
        ' For a collection with no records ScalarQuery gives Nothing rather than 0.
        Assert.Null(a.ScalarQuery("Vide"))
        ' Count_Bornes counts A's records numbered from 1 to 2, both ends included: both of them.
        Assert.Equal(2, a.Count_Bornes(1, 2, "A").Value)
    End Sub

    <Fact>
    Public Sub UpdateSavesEditsDeletesAndDetectsConcurrency()
        Dim a As MonnaieTableAdapter = Adapter()
        Dim ds As New Collec.MonnaieDBDataSet()
        a.FillByCOLLECTYPE(ds.Monnaie, "A")
        Dim row As DataRow = ds.Monnaie.NewRow()
        ' A date and a byte array are set to check that both come back unchanged after insert and
        ' reload.
        row("Seq") = 1 : row("COL_TYPE") = "A" : row("DateAcquisition") = New Date(2020, 3, 15) : row("Avers") = New Byte() {1, 2, 3}
        ds.Monnaie.Rows.Add(row)
        ' The first Update inserts the new row; the second sends the edit of the same row.
        a.Update(ds.Monnaie)
        row("Pays") = "France"
        a.Update(ds.Monnaie)
        a.FillByCOLLECTYPE(ds.Monnaie, "A")
        Assert.Equal("France", ds.Monnaie.Rows(0)("Pays"))
        Assert.Equal(New Date(2020, 3, 15), ds.Monnaie.Rows(0)("DateAcquisition"))
        Assert.Equal(New Byte() {1, 2, 3}, ds.Monnaie.Rows(0)("Avers"))
        ' Another program changes the row: the stale update touches no row.
        Run("UPDATE Monnaie SET Pays = 'Suisse'")
        ds.Monnaie.Rows(0)("Pays") = "Monaco"
        ' Since Pays now holds Suisse, the stored original value no longer matches any row;
        ' DataAdapter reports such an update of zero rows as DBConcurrencyException.
        Assert.Throws(Of DBConcurrencyException)(Sub() a.Update(ds.Monnaie))
        ' Refilling takes the row as it now stands, so the delete matches and removes it.
        a.FillByCOLLECTYPE(ds.Monnaie, "A")
        ds.Monnaie.Rows(0).Delete()
        a.Update(ds.Monnaie)
        Assert.Equal(0, CInt(a.CountDeMonnaie()))
    End Sub

    <Fact>
    Public Sub SerieAdapterAddsRenamesAndPurges()
        Dim s As New SerieTableAdapter()
        s.Connection.ConnectionString = cnx
        Dim ds As New Collec.MonnaieDBDataSet()
        s.Fill(ds.Serie)
        ' The second row has a null Serie, kept out by FillBySerienotNull and removed by
        ' DeleteSerieNul.
        ds.Serie.Rows.Add(Nothing, "Europa")
        ds.Serie.Rows.Add(Nothing, Nothing)
        s.Update(ds.Serie)
        ' The adapter is disposed here and still used for every call after.
        s.Dispose()
        s.FillBySerienotNull(ds.Serie)
        ' The null row is left out, so only Europa is loaded.
        Assert.Equal(1, ds.Serie.Rows.Count)
        ds.Serie.Rows(0)("Serie") = "Europa 2020"
        s.Update(ds.Serie)
        ' The rename is saved first, then the rows with a null Serie are purged.
        s.DeleteSerieNul()
        s.Fill(ds.Serie)
        ' After the purge the first row is the renamed series.
        Assert.Equal("Europa 2020", ds.Serie.Rows(0)("Serie"))
        ' The unique index refuses a value already present, as the Serie form expects.
        ds.Serie.Rows.Add(Nothing, "europa 2020")
        Assert.ThrowsAny(Of Exception)(Sub() s.Update(ds.Serie))
    End Sub

    <Fact>
    Public Sub LookupAdaptersFillTheLists()
        Dim ds As New Collec.MonnaieDBDataSet()
        ' The six lookup adapters are handled through their shared LookupTableAdapter type; each
        ' must fill its list with at least one row from the shipped database.
        For Each pair In {New Tuple(Of LookupTableAdapter, DataTable)(New PaysTableAdapter(), ds.Pays), Tuple.Create(Of LookupTableAdapter, DataTable)(New DevisesTableAdapter(), ds.Devises),
                          Tuple.Create(Of LookupTableAdapter, DataTable)(New MatièreTableAdapter(), ds.Matière), Tuple.Create(Of LookupTableAdapter, DataTable)(New CouleurTableAdapter(), ds.Couleur),
                          Tuple.Create(Of LookupTableAdapter, DataTable)(New CategorieTableAdapter(), ds.Categorie), Tuple.Create(Of LookupTableAdapter, DataTable)(New EtatTableAdapter(), ds.Etat)}
            pair.Item1.Connection.ConnectionString = cnx
            pair.Item1.Fill(pair.Item2)
            Assert.NotEqual(0, pair.Item2.Rows.Count)
        Next
    End Sub

    <Fact>
    Public Sub ParametersBindByPositionAndSurviveNewText()
        Using c As Common.DbConnection = OleDb("OleDbConnection", cnx)
            c.Open()
            Dim cmd As Object = OleDb("OleDbCommand", "SELECT * FROM Pays where Pays like ?;", c)
            cmd.Parameters.AddWithValue("@valeur", "Italie")
            ' Italie is not yet in the shipped Pays list.
            Dim reader As Object = cmd.ExecuteReader()
            Assert.False(reader.HasRows)
            ' The connection is closed and replaced while the reader is open; the SELECT's
            ' parameter serves the INSERT.
            c.Close()
            Dim c2 As Object = OleDb("OleDbConnection", cnx)
            c2.Open()
            cmd.Connection = c2
            cmd.CommandText = "INSERT INTO Pays (Pays) VALUES (?)"
            ' One row is inserted, Italie, taken from the parameter still bound from the SELECT.
            Assert.Equal(1, cmd.ExecuteNonQuery())
            reader.Close()
            c2.Close()
            ' Names that differ from the placeholders: position decides.
            Dim insert As Object = OleDb("OleDbCommand", "INSERT INTO Monnaie (Seq, COL_TYPE, Pays, DateAcquisition) VALUES (@a, @b, @c, @d)", c)
            c.Open()
            insert.Parameters.AddWithValue("@z", 7)
            insert.Parameters.AddWithValue("@y", "A")
            ' Nothing is stored as NULL, read back below as DBNull.
            insert.Parameters.AddWithValue("@x", Nothing)
            ' The date is passed as text and read back as a Date.
            insert.Parameters.AddWithValue("@w", New Date(2021, 5, 4).ToString())
            insert.ExecuteNonQuery()
        End Using
        Dim ds As New Collec.MonnaieDBDataSet()
        Adapter().FillByCOLLECTYPE(ds.Monnaie, "A")
        Assert.Equal(DBNull.Value, ds.Monnaie.Rows(0)("Pays"))
        Assert.Equal(New Date(2021, 5, 4), ds.Monnaie.Rows(0)("DateAcquisition"))
        ' The INSERT through the reused command added Italie exactly once.
        Assert.Equal(1L, CLng(Run("SELECT COUNT(*) FROM Pays WHERE Pays = ?", "Italie")))
        ' A query with no row gives Nothing, not DBNull.
        Assert.Null(Run("SELECT Seq FROM Monnaie WHERE Seq = ?", 99))
        ' A change of column type, as the program's migrations ask, leaves the data in place.
        Run("ALTER TABLE Monnaie ALTER COLUMN [Position] TEXT(50)")
        ' The table still holds its one record, the one inserted above.
        Assert.Equal(1L, CLng(Run("SELECT COUNT(*) FROM Monnaie")))
    End Sub

    <Fact>
    Public Sub MissingFileAndMissingParameterFailWithoutEngineError()
        ' The connection points at a path that does not exist.
        Dim c As Object = OleDb("OleDbConnection", "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=/nowhere/DataDBNV.mdb")
        Dim ex As Exception = Record.Exception(Sub() c.Open())
        Assert.IsAssignableFrom(Of Common.DbException)(ex)
        ' The error is a DbException whose text does not name the ACE.OLEDB provider.
        Assert.DoesNotContain("ACE.OLEDB", ex.Message)
        ' Two placeholders with only one value fail as a DbException.
        Assert.ThrowsAny(Of Common.DbException)(Sub() Run("SELECT COUNT(*) FROM Pays WHERE Pays = ? AND ID = ?", "France"))
        ' Altering a column that does not exist fails the same way.
        Assert.ThrowsAny(Of Common.DbException)(Sub() Run("ALTER TABLE Monnaie ALTER COLUMN Absente TEXT(50)"))
    End Sub
End Class
