' Placeholder: the build needs this form; the issue that owns its job writes it.
Public Class TelechargerBase
    Inherits System.Windows.Forms.Form
End Class
