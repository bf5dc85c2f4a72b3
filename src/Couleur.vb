' Placeholder: the build needs this form; the issue that owns its job writes it.
Public Class Couleur
    Inherits System.Windows.Forms.Form
End Class
