' Stand-in for OpenOffice Calc's automation objects, which the program reaches through
' CreateObject("com.sun.star.ServiceManager") and late binding: the members that Collec calls,
' on a workbook read by ClosedXML (.xlsx; other formats are refused as not valid).
Imports ClosedXML.Excel

Namespace Global.com.sun.star

    <System.Runtime.InteropServices.ProgId("com.sun.star.ServiceManager")>
    Public Class ServiceManager
        Public Function createInstance(nom As String) As Object
            If nom <> "com.sun.star.frame.Desktop" Then Throw New ArgumentException("Service inconnu : " & nom)
            Return New Desktop()
        End Function
    End Class

    Public Class Desktop
        ' The URL is "file:///" followed by the path as it is, not escaped.
        Public Function loadComponentFromURL(url As String, cible As String, options As Integer, arguments As Object()) As Object
            Return New Document(New XLWorkbook(url.Substring("file:///".Length)))
        End Function
    End Class

    Public Class Document
        Private ReadOnly classeur As XLWorkbook

        Friend Sub New(classeur As XLWorkbook)
            Me.classeur = classeur
        End Sub

        Public ReadOnly Property CurrentController As New Fenetre()

        Public ReadOnly Property Sheets As Document
            Get
                Return Me
            End Get
        End Property

        ' 0-based, as Calc counts sheets.
        Public Function getByIndex(index As Integer) As Feuille
            Return New Feuille(classeur.Worksheet(index + 1))
        End Function
    End Class

    ' The document's controller, its frame and its window: no window is shown here.
    Public Class Fenetre
        Public ReadOnly Property Frame As Fenetre
            Get
                Return Me
            End Get
        End Property

        Public ReadOnly Property ContainerWindow As Fenetre
            Get
                Return Me
            End Get
        End Property

        Public Sub setVisible(visible As Boolean)
        End Sub
    End Class

    Public Class Feuille
        Private ReadOnly feuille As IXLWorksheet

        Friend Sub New(feuille As IXLWorksheet)
            Me.feuille = feuille
        End Sub

        ' 0-based column and row.
        Public Function getCellByPosition(colonne As Integer, ligne As Integer) As Cellule
            Return New Cellule(feuille.Cell(ligne + 1, colonne + 1))
        End Function
    End Class

    Public Class Cellule
        Private ReadOnly cellule As IXLCell

        Friend Sub New(cellule As IXLCell)
            Me.cellule = cellule
        End Sub

        ' The text that the cell shows; "" when it is empty.
        Public ReadOnly Property [String] As String
            Get
                Return cellule.GetFormattedString()
            End Get
        End Property
    End Class
End Namespace
