Partial Class Accueil
    Inherits System.Windows.Forms.Form

    Friend WithEvents PictureBoxSearch As PictureBox
    Friend WithEvents TextBoxSearch As TextBox
End Class
