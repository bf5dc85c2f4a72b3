' Stand-in for OpenOffice Calc's automation objects, which the program reaches through
' CreateObject("com.sun.star.ServiceManager") and late binding: the members that Collec calls,
' on workbooks read and written by ClosedXML (.xlsx; other formats are refused as not valid).
Imports ClosedXML.Excel

Namespace Global.com.sun.star

    <System.Runtime.InteropServices.ProgId("com.sun.star.ServiceManager")>
    Public Class ServiceManager
        Public Function createInstance(nom As String) As Object
            If nom <> "com.sun.star.frame.Desktop" Then Throw New ArgumentException("Service inconnu : " & nom)
            Return New Desktop()
        End Function

        Public Function Bridge_GetStruct(nom As String) As Object
            If nom <> "com.sun.star.beans.PropertyValue" Then Throw New ArgumentException("Structure inconnue : " & nom)
            Return New PropertyValue()
        End Function
    End Class

    Public Class PropertyValue
        Public Property Name As String
        Public Property Value As Object
    End Class

    Public Class Desktop
        ' The URL is "file:///" followed by the path as it is, not escaped; "private:factory/scalc"
        ' makes a new document with one sheet.
        Public Function loadComponentFromURL(url As String, cible As String, options As Integer, arguments As Object()) As Object
            If url = "private:factory/scalc" Then
                Dim classeur As New XLWorkbook()
                classeur.AddWorksheet("Feuille1")
                Return New Document(classeur)
            End If
            Return New Document(New XLWorkbook(Chemin(url)))
        End Function

        Friend Shared Function Chemin(url As String) As String
            Return url.Substring("file:///".Length)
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

        ' Only the Excel 2007 filter is written here.
        Public Sub storeToURL(url As String, arguments As Object())
            Dim filtre = arguments.OfType(Of PropertyValue)().FirstOrDefault(Function(p) p.Name = "FilterName")
            If filtre Is Nothing OrElse CStr(filtre.Value) <> "Calc MS Excel 2007 XML" Then Throw New NotSupportedException("Seul le format Calc MS Excel 2007 XML est écrit.")
            classeur.SaveAs(Desktop.Chemin(url))
        End Sub

        Public Sub close(deliverOwnership As Boolean)
            classeur.Dispose()
        End Sub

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
        Public Property [String] As String
            Get
                Return cellule.GetFormattedString()
            End Get
            Set(texte As String)
                cellule.Value = texte
            End Set
        End Property
    End Class
End Namespace
