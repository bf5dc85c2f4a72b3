' Unlock: the user types the code received after the order; the program checks it (dvrine) and is
' unlocked only when the check writes its token (vval).
Public Class deve
    Inherits System.Windows.Forms.Form

    Friend WithEvents TextBoxCode As New TextBox()
    Friend WithEvents ButtonOK As New Button()
    Friend WithEvents ButtonAnnuler As New Button()

    Public Sub New()
        MiseEnPage(Me, "Déverrouillage", 360, 110)
        Controls.Add(New Label() With {.Text = "Code de déverrouillage :", .Location = New Point(10, 14), .AutoSize = True})
        TextBoxCode.SetBounds(160, 10, 190, 22)
        Controls.AddRange(New Control() {TextBoxCode})
        BoutonsOKAnnuler(Me, ButtonOK, ButtonAnnuler, 70)
    End Sub

    Private Sub ButtonOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonOK.Click
        Accueil.AR = Trim(TextBoxCode.Text)
        Accueil.AC = GetSetting("DataWh", "ListItem", "DFC", "0")
        Try
            Accueil.dvrine()
        Catch ex As Exception
        End Try
        If Accueil.vval() Then
            MsgBox("Le logiciel est déverrouillé.", MsgBoxStyle.Information, Text)
            Close()
        Else
            MsgBox("Le code de déverrouillage est incorrect.", MsgBoxStyle.Exclamation, Text)
        End If
    End Sub
End Class
