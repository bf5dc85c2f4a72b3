' Placeholder: the build needs this form; the issue [collections] writes it.
Public Class OuvrirCollection
    Inherits System.Windows.Forms.Form

    Public AppelTextBoxCollecCourante As Boolean
End Class
