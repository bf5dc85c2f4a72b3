' Stand-in for Microsoft Excel's interop types (Microsoft.Office.Interop.Excel), which are not
' served here and need COM. Placeholder for the build: the issue [import] makes it read workbooks.
Namespace Global.Microsoft.Office.Interop.Excel

    Public Class Application
        Public Property Visible As Boolean
        Public ReadOnly Property Workbooks As New Workbooks()
    End Class

    Public Class Workbooks
        Public Function Open(Filename As String) As Workbook
            Throw New NotSupportedException("Excel n'est pas disponible.")
        End Function
    End Class

    Public Class Workbook
        Public Function Worksheets(index As Integer) As Worksheet
            Throw New NotSupportedException("Excel n'est pas disponible.")
        End Function

        Public Sub Close()
        End Sub
    End Class

    Public Class Worksheet
        Public Function Cells(row As Integer, column As Integer) As Object
            Return Nothing
        End Function
    End Class
End Namespace
