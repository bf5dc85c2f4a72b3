' Placeholder: the build needs this form; the issue that owns its job writes it.
Public Class NouvelleCollection
    Inherits System.Windows.Forms.Form
End Class
