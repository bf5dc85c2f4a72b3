' Unlock: the user types the code received after the order; the program checks it (dvrine) and is
' unlocked only when the check writes its token (vval).
Public Class deve
    Inherits System.Windows.Forms.Form

    Friend WithEvents TextBoxCode As New TextBox()
    Friend WithEvents ButtonOK As New Button()
    Friend WithEvents ButtonAnnuler As New Button()

    Public Sub New()
        Text = "Déverrouillage"
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterParent
        MaximizeBox = False
        MinimizeBox = False
        ShowInTaskbar = False
        ClientSize = New Size(360, 110)
        Controls.Add(New Label() With {.Text = "Code de déverrouillage :", .Location = New Point(10, 14), .AutoSize = True})
        TextBoxCode.SetBounds(160, 10, 190, 22)
        ButtonOK.SetBounds(180, 70, 80, 28)
        ButtonOK.Text = "OK"
        ButtonAnnuler.SetBounds(270, 70, 80, 28)
        ButtonAnnuler.Text = "Annuler"
        ButtonAnnuler.DialogResult = DialogResult.Cancel
        Controls.AddRange(New Control() {TextBoxCode, ButtonOK, ButtonAnnuler})
        AcceptButton = ButtonOK
        CancelButton = ButtonAnnuler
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
