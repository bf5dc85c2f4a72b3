' Typed DataSet of the collection database: the ten tables that the forms bind and fill.
' No typed rows are used anywhere, so each table only declares its columns.

Partial Public Class MonnaieDBDataSet
    Inherits Global.System.Data.DataSet

    Public Sub New()
        MyBase.New()
        Me.DataSetName = "MonnaieDBDataSet"
        Me.Tables.Add(New MonnaieDataTable())
        Me.Tables.Add(New LookupDataTable("Pays"))
        Me.Tables.Add(New LookupDataTable("Devises"))
        Me.Tables.Add(New LookupDataTable("Matière"))
        Me.Tables.Add(New LookupDataTable("Couleur"))
        Me.Tables.Add(New LookupDataTable("Categorie"))
        Me.Tables.Add(New LookupDataTable("Etat"))
        Me.Tables.Add(New SerieDataTable())
        Me.Tables.Add(New SequenceDataTable())
        Me.Tables.Add(New DateDataTable())
    End Sub

    Public ReadOnly Property Monnaie As MonnaieDataTable
        Get
            Return CType(Me.Tables("Monnaie"), MonnaieDataTable)
        End Get
    End Property

    Public ReadOnly Property Pays As LookupDataTable
        Get
            Return CType(Me.Tables("Pays"), LookupDataTable)
        End Get
    End Property

    Public ReadOnly Property Devises As LookupDataTable
        Get
            Return CType(Me.Tables("Devises"), LookupDataTable)
        End Get
    End Property

    Public ReadOnly Property Matière As LookupDataTable
        Get
            Return CType(Me.Tables("Matière"), LookupDataTable)
        End Get
    End Property

    Public ReadOnly Property Couleur As LookupDataTable
        Get
            Return CType(Me.Tables("Couleur"), LookupDataTable)
        End Get
    End Property

    Public ReadOnly Property Categorie As LookupDataTable
        Get
            Return CType(Me.Tables("Categorie"), LookupDataTable)
        End Get
    End Property

    Public ReadOnly Property Etat As LookupDataTable
        Get
            Return CType(Me.Tables("Etat"), LookupDataTable)
        End Get
    End Property

    Public ReadOnly Property Serie As SerieDataTable
        Get
            Return CType(Me.Tables("Serie"), SerieDataTable)
        End Get
    End Property

    Public ReadOnly Property Sequence As SequenceDataTable
        Get
            Return CType(Me.Tables("Sequence"), SequenceDataTable)
        End Get
    End Property

    Public ReadOnly Property [Date] As DateDataTable
        Get
            Return CType(Me.Tables("Date"), DateDataTable)
        End Get
    End Property

    ' Seq allows DBNull and is not unique (each collection numbers from 1), so there is no key.
    Partial Public Class MonnaieDataTable
        Inherits Global.System.Data.DataTable

        Public Sub New()
            MyBase.New("Monnaie")
            For Each column As String In MonnaieColumns
                Dim type As Global.System.Type = GetType(String)
                Select Case column
                    Case "Seq", "Qtite", "Possession", "Percee", "QtiteNC", "QtiteO", "Num1"
                        type = GetType(Integer)
                    Case "DateAcquisition"
                        type = GetType(Date)
                    Case "Avers", "Revers"
                        type = GetType(Byte())
                End Select
                Me.Columns.Add(column, type)
            Next
        End Sub
    End Class

    ' The columns of Monnaie in the order of the table and of the adapter's commands.
    Friend Shared ReadOnly MonnaieColumns() As String = {"Seq", "COL_TYPE", "Pays", "Devises", "Val faciale", "Valeur estimée", "Année", "Matière", "Epoque", "Notes", "Avers", "Revers", "NbTirage", "Qtite", "Diametre", "Poid", "Page", "Rangee", "Position", "Possession", "Categorie", "DateAcquisition", "Particularite", "Etat", "Percee", "Graveur", "Perso", "Classeur", "PrixAchat", "Valeur estiméeNC", "Valeur estiméeO", "PrixAchatNC", "PrixAchatO", "QtiteNC", "QtiteO", "Serie", "Lien", "Num1"}

    ' A list table (Pays, Devises, Matière, Couleur, Categorie, Etat): a key and one text column
    ' that bears the table's name.
    Partial Public Class LookupDataTable
        Inherits Global.System.Data.DataTable

        Public Sub New(name As String)
            MyBase.New(name)
            Dim id As Global.System.Data.DataColumn = Me.Columns.Add("ID", GetType(Integer))
            id.AutoIncrement = True
            id.AutoIncrementSeed = -1
            id.AutoIncrementStep = -1
            Me.Columns.Add(name, GetType(String))
            Me.PrimaryKey = New Global.System.Data.DataColumn() {id}
        End Sub

        Public Sub New()
            Me.New("Lookup")
        End Sub
    End Class

    Partial Public Class SerieDataTable
        Inherits LookupDataTable

        Public Sub New()
            MyBase.New("Serie")
        End Sub
    End Class

    Partial Public Class SequenceDataTable
        Inherits Global.System.Data.DataTable

        Public Sub New()
            MyBase.New("Sequence")
            Me.Columns.Add("Seq", GetType(Integer))
            Me.Columns.Add("COL_TYPE", GetType(String))
            Me.Columns.Add("Perso", GetType(String))
        End Sub
    End Class

    Partial Public Class DateDataTable
        Inherits Global.System.Data.DataTable

        Public Sub New()
            MyBase.New("Date")
            Me.Columns.Add("ID", GetType(Integer))
            Me.Columns.Add("Date", GetType(Date))
        End Sub
    End Class
End Class

' The second dataset that Accueil's designer creates; no table of it is used.
Partial Public Class DataDBDataSet
    Inherits Global.System.Data.DataSet
End Class
