' Placeholder: the build needs this form; the issue that owns its job writes it.
Public Class Commander
    Inherits System.Windows.Forms.Form
End Class
