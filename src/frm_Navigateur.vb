' Placeholder: the build needs this form; the issue [internet] writes it.
Public Class frm_Navigateur
    Inherits System.Windows.Forms.Form

    Public ADRESSE_A_LANCER As String = ""

    Public Function Test_silencieux_Page_bloquee(page As String) As Boolean
        Return False
    End Function
End Class
