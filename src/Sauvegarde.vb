' Placeholder: the build needs this form; the issue that owns its job writes it.
Public Class Sauvegarde
    Inherits System.Windows.Forms.Form

    Friend TabControl1 As New TabControl()
End Class
