' Placeholder: the build needs this form; the issue [import] writes it.
Public Class ProgressionImport
    Inherits System.Windows.Forms.Form

    Friend Lb As New Label()
    Friend LabelPourcent As New Label()
    Friend ProgressBar1 As New ProgressBar()
End Class
