' Placeholder: the build needs this class; the issue [print] writes it.
Public Class DataGridViewPrinter
    Public Sub New(grid As DataGridView, document As System.Drawing.Printing.PrintDocument, centerOnPage As Boolean, withTitle As Boolean, titleText As String, titleFont As Font, titleColor As Color, withPaging As Boolean)
    End Sub

    Public Function DrawDataGridView(g As Graphics, fontSize As Integer) As Boolean
        Return False
    End Function
End Class
