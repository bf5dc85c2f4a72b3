' Stand-in for Microsoft Excel's interop types (Microsoft.Office.Interop.Excel), which need COM
' and Office: the members that Collec calls, on a workbook read and written by ClosedXML.
Imports ClosedXML.Excel

Namespace Global.Microsoft.Office.Interop.Excel

    Public Class Application
        Public Property Visible As Boolean
        Public ReadOnly Property Workbooks As New Workbooks()

        ' Excel's process ends here; the stand-in runs none, and each workbook is released by its
        ' Close.
        Public Sub Quit()
        End Sub
    End Class

    Public Class Workbooks
        ' A file that ClosedXML cannot read throws, as Excel does.
        Public Function Open(Filename As String) As Workbook
            Return New Workbook(New XLWorkbook(Filename))
        End Function

        ' A new workbook with one sheet, as Excel makes it.
        Public Function Add() As Workbook
            Dim classeur As New XLWorkbook()
            classeur.AddWorksheet("Feuil1")
            Return New Workbook(classeur)
        End Function
    End Class

    Public Class Workbook
        Private ReadOnly classeur As XLWorkbook

        Friend Sub New(classeur As XLWorkbook)
            Me.classeur = classeur
        End Sub

        ' 1-based, as Excel counts sheets.
        Public Function Worksheets(index As Integer) As Worksheet
            Return New Worksheet(classeur.Worksheet(index))
        End Function

        Public Sub SaveAs(Filename As String)
            classeur.SaveAs(Filename)
        End Sub

        Public Sub Close()
            classeur.Dispose()
        End Sub
    End Class

    Public Class Worksheet
        Private ReadOnly feuille As IXLWorksheet

        Friend Sub New(feuille As IXLWorksheet)
            Me.feuille = feuille
        End Sub

        Public Function Cells(row As Integer, column As Integer) As Range
            Return New Range(feuille.Cell(row, column))
        End Function
    End Class

    Public Class Range
        Private ReadOnly cellule As IXLCell

        Friend Sub New(cellule As IXLCell)
            Me.cellule = cellule
        End Sub

        ' The types Excel gives: Nothing, String, Double, Date or Boolean.
        Public Property Value As Object
            Get
                Dim v As XLCellValue = cellule.Value
                Select Case v.Type
                    Case XLDataType.Blank : Return Nothing
                    Case XLDataType.Boolean : Return v.GetBoolean()
                    Case XLDataType.Number : Return v.GetNumber()
                    Case XLDataType.DateTime : Return v.GetDateTime()
                    Case XLDataType.TimeSpan : Return v.GetTimeSpan().TotalDays
                    Case Else : Return cellule.GetFormattedString()
                End Select
            End Get
            Set(valeur As Object)
                cellule.Value = XLCellValue.FromObject(valeur)
            End Set
        End Property
    End Class
End Namespace
