Imports System.Drawing.Printing

' Mono's printers draw a unit as a point, where .NET's draw a hundredth of an inch, the unit that
' the program's pages are laid out in: each page is measured in points (as its texts already
' are) and scaled back to hundredths of an inch.
Friend Class ControleurImpression
    Inherits StandardPrintController

    Public Overrides Function OnStartPage(document As PrintDocument, e As PrintPageEventArgs) As Graphics
        Dim g As Graphics = MyBase.OnStartPage(document, e)
        g.PageUnit = GraphicsUnit.Point
        g.ScaleTransform(0.72F, 0.72F)
        Return g
    End Function

    ' Under Mono a document keeps the controller that its last preview or print dialog gave it:
    ' each print and preview starts again from this one, in whose place a preview puts its own.
    Friend Shared Sub Preparer(document As PrintDocument)
        If Type.GetType("Mono.Runtime") IsNot Nothing Then document.PrintController = New ControleurImpression()
    End Sub
End Class
