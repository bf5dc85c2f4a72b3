Imports System.Drawing.Printing

' Mono's printers draw a unit as a point, where .NET's draw a hundredth of an inch, the unit that
' the program's pages are laid out in: each page is scaled back to hundredths of an inch.
Friend Class ControleurImpression
    Inherits StandardPrintController

    Public Overrides Function OnStartPage(document As PrintDocument, e As PrintPageEventArgs) As Graphics
        Dim g As Graphics = MyBase.OnStartPage(document, e)
        g.ScaleTransform(0.72F, 0.72F)
        Return g
    End Function
End Class
