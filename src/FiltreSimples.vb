' Placeholder: the build needs this form; the issue that owns its job writes it.
Public Class FiltreSimples
    Inherits System.Windows.Forms.Form
End Class
