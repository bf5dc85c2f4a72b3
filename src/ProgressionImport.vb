' The progress of an import from a spreadsheet: the rows done (Lb), the share done (LabelPourcent).
Public Class ProgressionImport
    Inherits System.Windows.Forms.Form

    Friend Lb As New Label()
    Friend LabelPourcent As New Label()
    Friend ProgressBar1 As New ProgressBar()

    Public Sub New()
        MiseEnPage(Me, "Importation en cours", 360, 90)
        StartPosition = FormStartPosition.CenterScreen
        ControlBox = False
        Lb.SetBounds(10, 10, 340, 20)
        ProgressBar1.SetBounds(10, 40, 280, 22)
        LabelPourcent.SetBounds(300, 42, 50, 20)
        Controls.AddRange(New Control() {Lb, ProgressBar1, LabelPourcent})
    End Sub

    ' The import holds the form's thread: under Mono the form's Refresh would leave its texts
    ' unpainted, so each control is refreshed too.
    Public Overrides Sub Refresh()
        MyBase.Refresh()
        For Each c As Control In Controls
            c.Refresh()
        Next
    End Sub
End Class
