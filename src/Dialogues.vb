' The layout that the program's small dialogs share.
Friend Module Dialogues

    ' A fixed dialog centred on its owner, with the client size given.
    Friend Sub MiseEnPage(ByVal f As Form, ByVal titre As String, ByVal largeur As Integer, ByVal hauteur As Integer)
        f.Text = titre
        f.FormBorderStyle = FormBorderStyle.FixedDialog
        f.StartPosition = FormStartPosition.CenterParent
        f.MaximizeBox = False
        f.MinimizeBox = False
        f.ShowInTaskbar = False
        f.ClientSize = New Size(largeur, hauteur)
    End Sub

    ' OK and Annuler at the bottom right, at height y; Enter and Escape press them.
    Friend Sub BoutonsOKAnnuler(ByVal f As Form, ByVal ok As Button, ByVal annuler As Button, ByVal y As Integer)
        ok.SetBounds(f.ClientSize.Width - 180, y, 80, 26)
        ok.Text = "OK"
        annuler.SetBounds(f.ClientSize.Width - 90, y, 80, 26)
        annuler.Text = "Annuler"
        annuler.DialogResult = DialogResult.Cancel
        f.Controls.AddRange(New Control() {ok, annuler})
        f.AcceptButton = ok
        f.CancelButton = annuler
    End Sub
End Module
