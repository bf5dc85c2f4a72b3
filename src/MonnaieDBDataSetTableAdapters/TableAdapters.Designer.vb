Namespace MonnaieDBDataSetTableAdapters

    ' What the adapters share: one connection that the callers set through
    ' Connection.ConnectionString, commands opened and closed as the designer's adapters do.
    ' Dispose leaves the connection and the commands usable, as the callers expect.
    Friend Module AdapterCommands

        Friend Function NewCommand(connection As Global.System.Data.OleDb.OleDbConnection, sql As String, ParamArray types() As Global.System.Data.OleDb.OleDbType) As Global.System.Data.OleDb.OleDbCommand
            Dim command As New Global.System.Data.OleDb.OleDbCommand(sql, connection)
            For i As Integer = 0 To types.Length - 1
                command.Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("p" & i, types(i)))
            Next
            Return command
        End Function

        Friend Function Param(column As String, type As Global.System.Data.OleDb.OleDbType, version As Global.System.Data.DataRowVersion, Optional nullMapping As Boolean = False) As Global.System.Data.OleDb.OleDbParameter
            Return New Global.System.Data.OleDb.OleDbParameter(If(nullMapping, "IsNull_", If(version = Global.System.Data.DataRowVersion.Original, "Original_", "")) & column, If(nullMapping, Global.System.Data.OleDb.OleDbType.Integer, type), 0, Global.System.Data.ParameterDirection.Input, 0, 0, column, version, nullMapping, Nothing)
        End Function

        ' Runs a command with the given values, opening its connection only for the call.
        Friend Function Execute(command As Global.System.Data.OleDb.OleDbCommand, scalar As Boolean, ParamArray values() As Object) As Object
            For i As Integer = 0 To values.Length - 1
                command.Parameters(i).Value = If(values(i), Global.System.DBNull.Value)
            Next
            Dim previousConnectionState As Global.System.Data.ConnectionState = command.Connection.State
            If ((command.Connection.State And Global.System.Data.ConnectionState.Open) <> Global.System.Data.ConnectionState.Open) Then
                command.Connection.Open()
            End If
            Try
                If scalar Then
                    Dim returnValue As Object = command.ExecuteScalar
                    If returnValue Is Global.System.DBNull.Value Then Return Nothing
                    Return returnValue
                End If
                Return command.ExecuteNonQuery
            Finally
                If (previousConnectionState = Global.System.Data.ConnectionState.Closed) Then
                    command.Connection.Close()
                End If
            End Try
        End Function

        Friend Function Fill(adapter As Global.System.Data.OleDb.OleDbDataAdapter, command As Global.System.Data.OleDb.OleDbCommand, dataTable As Global.System.Data.DataTable, clearBeforeFill As Boolean, ParamArray values() As Object) As Integer
            For i As Integer = 0 To values.Length - 1
                command.Parameters(i).Value = If(values(i), Global.System.DBNull.Value)
            Next
            adapter.SelectCommand = command
            If clearBeforeFill Then dataTable.Clear()
            Return adapter.Fill(dataTable)
        End Function

        Friend Function ToNullableInteger(value As Object) As Global.System.Nullable(Of Integer)
            If value Is Nothing Then Return New Global.System.Nullable(Of Integer)()
            Return New Global.System.Nullable(Of Integer)(CType(value, Integer))
        End Function
    End Module

    Partial Public Class MonnaieTableAdapter
        Inherits Global.System.ComponentModel.Component

        Private WithEvents _adapter As Global.System.Data.OleDb.OleDbDataAdapter
        Private _connection As New Global.System.Data.OleDb.OleDbConnection()
        Private _commandCollection() As Global.System.Data.OleDb.OleDbCommand

        Public Property ClearBeforeFill As Boolean = True

        Friend Property Connection As Global.System.Data.OleDb.OleDbConnection
            Get
                Return Me._connection
            End Get
            Set(value As Global.System.Data.OleDb.OleDbConnection)
                Me._connection = value
                Me._adapter = Nothing
                Me._commandCollection = Nothing
            End Set
        End Property

        Private Shared ReadOnly Property Columns As String()
            Get
                Return Global.Collec.MonnaieDBDataSet.MonnaieColumns
            End Get
        End Property

        Private Shared Function ColumnType(column As String) As Global.System.Data.OleDb.OleDbType
            Select Case column
                Case "Seq", "Qtite", "Possession", "Percee", "QtiteNC", "QtiteO", "Num1"
                    Return Global.System.Data.OleDb.OleDbType.[Integer]
                Case "DateAcquisition"
                    Return Global.System.Data.OleDb.OleDbType.[Date]
                Case "Avers", "Revers"
                    Return Global.System.Data.OleDb.OleDbType.LongVarBinary
                Case "Notes"
                    Return Global.System.Data.OleDb.OleDbType.LongVarWChar
            End Select
            Return Global.System.Data.OleDb.OleDbType.VarWChar
        End Function

        Private Shared ReadOnly Property SelectList As String
            Get
                Return "SELECT " & String.Join(", ", Global.System.Linq.Enumerable.Select(Columns, Function(c) "[" & c & "]")) & " FROM Monnaie"
            End Get
        End Property

        ' The designer's optimistic concurrency: Seq, then every column but the images, each
        ' compared with its original value or found NULL as it was.
        Private Function OriginalsCondition(command As Global.System.Data.OleDb.OleDbCommand) As String
            Dim parts As New Global.System.Collections.Generic.List(Of String)
            parts.Add("([Seq] = ?)")
            command.Parameters.Add(Param("Seq", Global.System.Data.OleDb.OleDbType.[Integer], Global.System.Data.DataRowVersion.Original))
            For Each c As String In Columns
                If c = "Seq" OrElse c = "Avers" OrElse c = "Revers" Then Continue For
                parts.Add("((? = 1 AND [" & c & "] IS NULL) OR ([" & c & "] = ?))")
                command.Parameters.Add(Param(c, ColumnType(c), Global.System.Data.DataRowVersion.Original, True))
                command.Parameters.Add(Param(c, ColumnType(c), Global.System.Data.DataRowVersion.Original))
            Next
            Return "(" & String.Join(" AND ", parts) & ")"
        End Function

        Private Sub InitAdapter()
            Me._adapter = New Global.System.Data.OleDb.OleDbDataAdapter()
            Dim tableMapping As New Global.System.Data.Common.DataTableMapping("Table", "Monnaie")
            For Each c As String In Columns
                tableMapping.ColumnMappings.Add(c, c)
            Next
            Me._adapter.TableMappings.Add(tableMapping)
            Dim list As String = String.Join(", ", Global.System.Linq.Enumerable.Select(Columns, Function(c) "[" & c & "]"))
            Me._adapter.InsertCommand = New Global.System.Data.OleDb.OleDbCommand("INSERT INTO Monnaie (" & list & ") VALUES (" & String.Join(", ", Global.System.Linq.Enumerable.Repeat("?", Columns.Length)) & ")", Me.Connection)
            Me._adapter.UpdateCommand = New Global.System.Data.OleDb.OleDbCommand("", Me.Connection)
            For Each c As String In Columns
                Me._adapter.InsertCommand.Parameters.Add(Param(c, ColumnType(c), Global.System.Data.DataRowVersion.Current))
                Me._adapter.UpdateCommand.Parameters.Add(Param(c, ColumnType(c), Global.System.Data.DataRowVersion.Current))
            Next
            Me._adapter.UpdateCommand.CommandText = "UPDATE Monnaie SET " & String.Join(", ", Global.System.Linq.Enumerable.Select(Columns, Function(c) "[" & c & "] = ?")) & " WHERE " & OriginalsCondition(Me._adapter.UpdateCommand)
            Me._adapter.DeleteCommand = New Global.System.Data.OleDb.OleDbCommand("", Me.Connection)
            Me._adapter.DeleteCommand.CommandText = "DELETE FROM Monnaie WHERE " & OriginalsCondition(Me._adapter.DeleteCommand)
        End Sub

        Protected Friend ReadOnly Property Adapter As Global.System.Data.OleDb.OleDbDataAdapter
            Get
                If (Me._adapter Is Nothing) Then
                    Me.InitAdapter()
                End If
                Return Me._adapter
            End Get
        End Property

        Private Const [Integer] As Global.System.Data.OleDb.OleDbType = Global.System.Data.OleDb.OleDbType.[Integer]
        Private Const Text As Global.System.Data.OleDb.OleDbType = Global.System.Data.OleDb.OleDbType.VarWChar

        ' The text filters use LIKE, so that a search may hold % and compares without case; a
        ' designation is found from any part of it.
        Private Sub InitCommandCollection()
            Dim c As Global.System.Data.OleDb.OleDbConnection = Me.Connection
            Dim excelColumns As String = "Seq, COL_TYPE, Particularite, Pays, Categorie, Matière, Etat, Notes, NbTirage, [Val faciale], Epoque, Diametre, Classeur, DateAcquisition, Poid, Année, Lien, Serie, Graveur, Devises, [Valeur estimée], [Valeur estiméeNC], [Valeur estiméeO], PrixAchat, PrixAchatNC, PrixAchatO, Qtite, QtiteNC, QtiteO, Page, Rangee, [Position], Possession, Percee"
            Dim excelTypes As New Global.System.Collections.Generic.List(Of Global.System.Data.OleDb.OleDbType)
            For Each column As String In excelColumns.Split(","c)
                excelTypes.Add(ColumnType(column.Trim().Trim("["c, "]"c)))
            Next
            Dim withoutDate As New Global.System.Collections.Generic.List(Of Global.System.Data.OleDb.OleDbType)(excelTypes)
            withoutDate.RemoveAt(13)
            Me._commandCollection = New Global.System.Data.OleDb.OleDbCommand() {
                NewCommand(c, SelectList & " ORDER BY Seq"),
                NewCommand(c, "SELECT COUNT(*) FROM Monnaie WHERE Seq >= ? AND Seq <= ? AND COL_TYPE = ?", [Integer], [Integer], Text),
                NewCommand(c, "SELECT COUNT(*) FROM Monnaie WHERE COL_TYPE = ?", Text),
                NewCommand(c, SelectList & " WHERE COL_TYPE = ? ORDER BY Seq", Text),
                NewCommand(c, SelectList & " WHERE Pays LIKE ? AND COL_TYPE = ? ORDER BY Seq", Text, Text),
                NewCommand(c, SelectList & " WHERE Matière LIKE ? AND COL_TYPE = ? ORDER BY Seq", Text, Text),
                NewCommand(c, SelectList & " WHERE IIf(Possession Is Null, 0, Possession) = ? AND COL_TYPE = ? ORDER BY Seq", [Integer], Text),
                NewCommand(c, SelectList & " WHERE Categorie LIKE ? AND COL_TYPE = ? ORDER BY Seq", Text, Text),
                NewCommand(c, SelectList & " WHERE Classeur LIKE ? AND COL_TYPE = ? ORDER BY Seq", Text, Text),
                NewCommand(c, SelectList & " WHERE Particularite LIKE '%' & ? & '%' AND COL_TYPE = ? ORDER BY Seq", Text, Text),
                NewCommand(c, SelectList & " WHERE IIf(Percee Is Null, 0, Percee) = ? AND COL_TYPE = ? ORDER BY Seq", [Integer], Text),
                NewCommand(c, SelectList & " WHERE Année LIKE ? AND COL_TYPE = ? ORDER BY Seq", Text, Text),
                NewCommand(c, SelectList & " WHERE IIf(Pays Is Null, '', Pays) LIKE ? AND (IIf(Possession Is Null, 0, Possession) = ? OR IIf(Possession Is Null, 0, Possession) = ?) AND IIf(Matière Is Null, '', Matière) LIKE ? AND IIf(Particularite Is Null, '', Particularite) LIKE ? AND IIf(Année Is Null, '', Année) LIKE ? AND (IIf(Percee Is Null, 0, Percee) = ? OR IIf(Percee Is Null, 0, Percee) = ?) AND IIf(NbTirage Is Null, '', NbTirage) LIKE ? AND IIf(Categorie Is Null, '', Categorie) LIKE ? AND COL_TYPE = ? ORDER BY Seq", Text, [Integer], [Integer], Text, Text, Text, [Integer], [Integer], Text, Text, Text),
                NewCommand(c, "SELECT COUNT(*) FROM Monnaie"),
                NewCommand(c, "SELECT MAX(Seq) FROM Monnaie WHERE COL_TYPE = ?", Text),
                NewCommand(c, "INSERT INTO Monnaie (" & excelColumns & ") VALUES (" & String.Join(", ", Global.System.Linq.Enumerable.Repeat("?", excelTypes.Count)) & ")", excelTypes.ToArray()),
                NewCommand(c, "INSERT INTO Monnaie (" & excelColumns.Replace(" DateAcquisition,", "") & ") VALUES (" & String.Join(", ", Global.System.Linq.Enumerable.Repeat("?", withoutDate.Count)) & ")", withoutDate.ToArray())}
        End Sub

        Protected ReadOnly Property CommandCollection As Global.System.Data.OleDb.OleDbCommand()
            Get
                If (Me._commandCollection Is Nothing) Then
                    Me.InitCommandCollection()
                End If
                Return Me._commandCollection
            End Get
        End Property

        Private Function FillWith(index As Integer, dataTable As MonnaieDBDataSet.MonnaieDataTable, ParamArray values() As Object) As Integer
            Return AdapterCommands.Fill(Me.Adapter, Me.CommandCollection(index), dataTable, Me.ClearBeforeFill, values)
        End Function

        Public Overridable Function FillByAll(ByVal dataTable As MonnaieDBDataSet.MonnaieDataTable) As Integer
            Return FillWith(0, dataTable)
        End Function

        Public Overridable Function FillByCOLLECTYPE(ByVal dataTable As MonnaieDBDataSet.MonnaieDataTable, ByVal COL_TYPE As String) As Integer
            Return FillWith(3, dataTable, COL_TYPE)
        End Function

        Public Overridable Function FillByPays(ByVal dataTable As MonnaieDBDataSet.MonnaieDataTable, ByVal Pays As String, ByVal COL_TYPE As String) As Integer
            Return FillWith(4, dataTable, Pays, COL_TYPE)
        End Function

        Public Overridable Function FillByTheme(ByVal dataTable As MonnaieDBDataSet.MonnaieDataTable, ByVal Matière As String, ByVal COL_TYPE As String) As Integer
            Return FillWith(5, dataTable, Matière, COL_TYPE)
        End Function

        Public Overridable Function FillByPossession(ByVal dataTable As MonnaieDBDataSet.MonnaieDataTable, ByVal Possession As Integer, ByVal COL_TYPE As String) As Integer
            Return FillWith(6, dataTable, Possession, COL_TYPE)
        End Function

        Public Overridable Function FillByCategorie(ByVal dataTable As MonnaieDBDataSet.MonnaieDataTable, ByVal Categorie As String, ByVal COL_TYPE As String) As Integer
            Return FillWith(7, dataTable, Categorie, COL_TYPE)
        End Function

        Public Overridable Function FillByClasseur(ByVal dataTable As MonnaieDBDataSet.MonnaieDataTable, ByVal Classeur As String, ByVal COL_TYPE As String) As Integer
            Return FillWith(8, dataTable, Classeur, COL_TYPE)
        End Function

        Public Overridable Function FillByParticularite(ByVal dataTable As MonnaieDBDataSet.MonnaieDataTable, ByVal Particularite As String, ByVal COL_TYPE As String) As Integer
            Return FillWith(9, dataTable, Particularite, COL_TYPE)
        End Function

        Public Overridable Function FillByDouble(ByVal dataTable As MonnaieDBDataSet.MonnaieDataTable, ByVal Percee As Integer, ByVal COL_TYPE As String) As Integer
            Return FillWith(10, dataTable, Percee, COL_TYPE)
        End Function

        Public Overridable Function FillByAnnee(ByVal dataTable As MonnaieDBDataSet.MonnaieDataTable, ByVal Année As String, ByVal COL_TYPE As String) As Integer
            Return FillWith(11, dataTable, Année, COL_TYPE)
        End Function

        ' Two possession values and two double values: the same value twice asks for it, 0 and 1
        ' take either.
        Public Overridable Function FillByRequeteComplexe(ByVal dataTable As MonnaieDBDataSet.MonnaieDataTable, ByVal Pays As String, ByVal Possession As Integer, ByVal Possession1 As Integer, ByVal Matière As String, ByVal Particularite As String, ByVal Année As String, ByVal Percee As Integer, ByVal Percee1 As Integer, ByVal NbTirage As String, ByVal Categorie As String, ByVal COL_TYPE As String) As Integer
            Return FillWith(12, dataTable, Pays, Possession, Possession1, Matière, Particularite, Année, Percee, Percee1, NbTirage, Categorie, COL_TYPE)
        End Function

        Public Overridable Function CountDeMonnaie() As Object
            Return Execute(Me.CommandCollection(13), True)
        End Function

        Public Overridable Function ScalarQuery(ByVal COL_TYPE As String) As Object
            Return Execute(Me.CommandCollection(14), True, COL_TYPE)
        End Function

        Public Overridable Function InsertDepuisExcel_1(ByVal Seq As Integer, ByVal COL_TYPE As String, ByVal Particularite As String, ByVal Pays As String, ByVal Categorie As String, ByVal Matière As String, ByVal Etat As String, ByVal Notes As String, ByVal NbTirage As String, ByVal Val_faciale As String, ByVal Epoque As String, ByVal Diametre As String, ByVal Classeur As String, ByVal DateAcquisition As Date, ByVal Poid As String, ByVal Année As String, ByVal Lien As String, ByVal Serie As String, ByVal Graveur As String, ByVal Devises As String, ByVal Valeur_estimée As String, ByVal Valeur_estiméeNC As String, ByVal Valeur_estiméeO As String, ByVal PrixAchat As String, ByVal PrixAchatNC As String, ByVal PrixAchatO As String, ByVal Qtite As Integer, ByVal QtiteNC As Integer, ByVal QtiteO As Integer, ByVal Page As String, ByVal Rangee As String, ByVal Position As String, ByVal Possession As Integer, ByVal Percee As Integer) As Integer
            Return CInt(Execute(Me.CommandCollection(15), False, Seq, COL_TYPE, Particularite, Pays, Categorie, Matière, Etat, Notes, NbTirage, Val_faciale, Epoque, Diametre, Classeur, DateAcquisition, Poid, Année, Lien, Serie, Graveur, Devises, Valeur_estimée, Valeur_estiméeNC, Valeur_estiméeO, PrixAchat, PrixAchatNC, PrixAchatO, Qtite, QtiteNC, QtiteO, Page, Rangee, Position, Possession, Percee))
        End Function

        Public Overridable Function InsertDepuisExcel_2SansDate(ByVal Seq As Integer, ByVal COL_TYPE As String, ByVal Particularite As String, ByVal Pays As String, ByVal Categorie As String, ByVal Matière As String, ByVal Etat As String, ByVal Notes As String, ByVal NbTirage As String, ByVal Val_faciale As String, ByVal Epoque As String, ByVal Diametre As String, ByVal Classeur As String, ByVal Poid As String, ByVal Année As String, ByVal Lien As String, ByVal Serie As String, ByVal Graveur As String, ByVal Devises As String, ByVal Valeur_estimée As String, ByVal Valeur_estiméeNC As String, ByVal Valeur_estiméeO As String, ByVal PrixAchat As String, ByVal PrixAchatNC As String, ByVal PrixAchatO As String, ByVal Qtite As Integer, ByVal QtiteNC As Integer, ByVal QtiteO As Integer, ByVal Page As String, ByVal Rangee As String, ByVal Position As String, ByVal Possession As Integer, ByVal Percee As Integer) As Integer
            Return CInt(Execute(Me.CommandCollection(16), False, Seq, COL_TYPE, Particularite, Pays, Categorie, Matière, Etat, Notes, NbTirage, Val_faciale, Epoque, Diametre, Classeur, Poid, Année, Lien, Serie, Graveur, Devises, Valeur_estimée, Valeur_estiméeNC, Valeur_estiméeO, PrixAchat, PrixAchatNC, PrixAchatO, Qtite, QtiteNC, QtiteO, Page, Rangee, Position, Possession, Percee))
        End Function

        Public Overridable Overloads Function Update(ByVal dataTable As MonnaieDBDataSet.MonnaieDataTable) As Integer
            Return Me.Adapter.Update(dataTable)
        End Function
    End Class

    ' The adapter of a list table (Pays, Devises, Matière, Couleur, Categorie, Etat, Serie):
    ' its key ID and its one text column.
    Public Class LookupTableAdapter
        Inherits Global.System.ComponentModel.Component

        Private ReadOnly _table As String
        Private _adapter As Global.System.Data.OleDb.OleDbDataAdapter
        Private _connection As New Global.System.Data.OleDb.OleDbConnection()

        Protected Sub New(table As String)
            _table = table
        End Sub

        Public Property ClearBeforeFill As Boolean = True

        Friend Property Connection As Global.System.Data.OleDb.OleDbConnection
            Get
                Return Me._connection
            End Get
            Set(value As Global.System.Data.OleDb.OleDbConnection)
                Me._connection = value
                Me._adapter = Nothing
            End Set
        End Property

        Protected Friend ReadOnly Property Adapter As Global.System.Data.OleDb.OleDbDataAdapter
            Get
                If Me._adapter Is Nothing Then
                    Dim t As String = "[" & _table & "]"
                    Me._adapter = New Global.System.Data.OleDb.OleDbDataAdapter()
                    Me._adapter.InsertCommand = New Global.System.Data.OleDb.OleDbCommand("INSERT INTO " & t & " (" & t & ") VALUES (?)", Me.Connection)
                    Me._adapter.InsertCommand.Parameters.Add(Param(_table, Global.System.Data.OleDb.OleDbType.VarWChar, Global.System.Data.DataRowVersion.Current))
                    Me._adapter.UpdateCommand = New Global.System.Data.OleDb.OleDbCommand("UPDATE " & t & " SET " & t & " = ? WHERE ID = ?", Me.Connection)
                    Me._adapter.UpdateCommand.Parameters.Add(Param(_table, Global.System.Data.OleDb.OleDbType.VarWChar, Global.System.Data.DataRowVersion.Current))
                    Me._adapter.UpdateCommand.Parameters.Add(Param("ID", Global.System.Data.OleDb.OleDbType.[Integer], Global.System.Data.DataRowVersion.Original))
                    Me._adapter.DeleteCommand = New Global.System.Data.OleDb.OleDbCommand("DELETE FROM " & t & " WHERE ID = ?", Me.Connection)
                    Me._adapter.DeleteCommand.Parameters.Add(Param("ID", Global.System.Data.OleDb.OleDbType.[Integer], Global.System.Data.DataRowVersion.Original))
                    AddHandler Me._adapter.RowUpdated, AddressOf LigneEcrite
                End If
                Return Me._adapter
            End Get
        End Property

        ' A row inserted takes the ID that the engine gave it, so that it can be changed or
        ' deleted afterwards.
        Private Shared Sub LigneEcrite(ByVal sender As Object, ByVal e As Global.System.Data.OleDb.OleDbRowUpdatedEventArgs)
            If e.Status = Global.System.Data.UpdateStatus.Continue AndAlso e.StatementType = Global.System.Data.StatementType.Insert Then
                e.Row("ID") = CInt(New Global.System.Data.OleDb.OleDbCommand("SELECT @@IDENTITY", e.Command.Connection).ExecuteScalar())
            End If
        End Sub

        ' The values in order, which an editor keeps while the user types a new one.
        Protected Function SelectCommand(Optional where As String = "") As Global.System.Data.OleDb.OleDbCommand
            Return NewCommand(Me.Connection, "SELECT ID, [" & _table & "] FROM [" & _table & "]" & where & " ORDER BY [" & _table & "]")
        End Function

        Public Overridable Function Fill(ByVal dataTable As Global.System.Data.DataTable) As Integer
            Return AdapterCommands.Fill(Me.Adapter, SelectCommand(), dataTable, Me.ClearBeforeFill)
        End Function

        Public Overridable Overloads Function Update(ByVal dataTable As Global.System.Data.DataTable) As Integer
            Return Me.Adapter.Update(dataTable)
        End Function
    End Class

    Public Class PaysTableAdapter
        Inherits LookupTableAdapter
        Public Sub New()
            MyBase.New("Pays")
        End Sub
    End Class

    Public Class DevisesTableAdapter
        Inherits LookupTableAdapter
        Public Sub New()
            MyBase.New("Devises")
        End Sub
    End Class

    Public Class MatièreTableAdapter
        Inherits LookupTableAdapter
        Public Sub New()
            MyBase.New("Matière")
        End Sub
    End Class

    Public Class CouleurTableAdapter
        Inherits LookupTableAdapter
        Public Sub New()
            MyBase.New("Couleur")
        End Sub
    End Class

    Public Class CategorieTableAdapter
        Inherits LookupTableAdapter
        Public Sub New()
            MyBase.New("Categorie")
        End Sub
    End Class

    Public Class EtatTableAdapter
        Inherits LookupTableAdapter
        Public Sub New()
            MyBase.New("Etat")
        End Sub
    End Class

    Public Class SerieTableAdapter
        Inherits LookupTableAdapter
        Public Sub New()
            MyBase.New("Serie")
        End Sub

        Public Overridable Function FillBySerienotNull(ByVal dataTable As MonnaieDBDataSet.SerieDataTable) As Integer
            Return AdapterCommands.Fill(Me.Adapter, SelectCommand(" WHERE Serie IS NOT NULL"), dataTable, Me.ClearBeforeFill)
        End Function

        Public Overridable Function DeleteSerieNul() As Integer
            Return CInt(Execute(NewCommand(Me.Connection, "DELETE FROM Serie WHERE Serie IS NULL OR Serie = ''"), False))
        End Function
    End Class

    ' The Date table is bound by the main form but never read.
    Public Class DateTableAdapter
        Inherits Global.System.ComponentModel.Component

        Public Property ClearBeforeFill As Boolean = True
    End Class

    ' One row per collection: its last record number.
    Public Class SequenceTableAdapter
        Inherits Global.System.ComponentModel.Component

        Private _adapter As New Global.System.Data.OleDb.OleDbDataAdapter()
        Public Property ClearBeforeFill As Boolean = True
        Friend Property Connection As New Global.System.Data.OleDb.OleDbConnection()

        Public Overridable Function Fill(ByVal dataTable As MonnaieDBDataSet.SequenceDataTable) As Integer
            Return AdapterCommands.Fill(_adapter, NewCommand(Me.Connection, "SELECT Seq, COL_TYPE, Perso FROM Sequence"), dataTable, Me.ClearBeforeFill)
        End Function

        Public Overridable Function MaxSeq(ByVal COL_TYPE As String) As Global.System.Nullable(Of Integer)
            Return ToNullableInteger(Execute(NewCommand(Me.Connection, "SELECT MAX(Seq) FROM Sequence WHERE COL_TYPE = ?", Global.System.Data.OleDb.OleDbType.VarWChar), True, COL_TYPE))
        End Function

        Public Overridable Function CreerNewCollection(ByVal Seq As Integer, ByVal COL_TYPE As String, ByVal Perso As String) As Integer
            Return CInt(Execute(NewCommand(Me.Connection, "INSERT INTO Sequence (Seq, COL_TYPE, Perso) VALUES (?, ?, ?)", Global.System.Data.OleDb.OleDbType.[Integer], Global.System.Data.OleDb.OleDbType.VarWChar, Global.System.Data.OleDb.OleDbType.VarWChar), False, Seq, COL_TYPE, Perso))
        End Function

        Public Overridable Function MettreAJourSequence(ByVal Seq As Integer, ByVal COL_TYPE As String) As Integer
            Return CInt(Execute(NewCommand(Me.Connection, "UPDATE Sequence SET Seq = ? WHERE COL_TYPE = ?", Global.System.Data.OleDb.OleDbType.[Integer], Global.System.Data.OleDb.OleDbType.VarWChar), False, Seq, COL_TYPE))
        End Function
    End Class

End Namespace
