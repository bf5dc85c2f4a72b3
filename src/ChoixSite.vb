' The site that "Importer depuis Internet" opens: Phil-Ouest's search, or another address, kept
' for the next time; Phil-Ouest may be opened without asking again (MF).
Public Class ChoixSite
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Both radio buttons sit directly on the form, so checking one unchecks the other; Phil-Ouest
    ''' is the choice unless Load finds a saved address.
    ''' </summary>
    Friend RadioPhilOuest As New RadioButton() With {.Text = "Phil-Ouest (www.phil-ouest.com)", .Checked = True}
    Friend RadioAutre As New RadioButton() With {.Text = "Autre site :"}
    Friend TextBoxAdresse As New TextBox()
    Friend CheckBoxNePlusDemander As New CheckBox() With {.Text = "Toujours ouvrir Phil-Ouest sans demander"}
    Friend WithEvents ButtonOK As New Button()
    Friend ButtonAnnuler As New Button()

    Public Sub New()
        MiseEnPage(Me, "Choix du site", 420, 160)
        RadioPhilOuest.SetBounds(10, 10, 400, 22)
        RadioAutre.SetBounds(10, 40, 100, 22)
        TextBoxAdresse.SetBounds(110, 40, 300, 22)
        CheckBoxNePlusDemander.SetBounds(10, 75, 400, 22)
        Controls.AddRange(New Control() {RadioPhilOuest, RadioAutre, TextBoxAdresse, CheckBoxNePlusDemander})
        BoutonsOKAnnuler(Me, ButtonOK, ButtonAnnuler, 125)
    End Sub

    ''' <summary>
    ''' A non-empty saved SITE value selects "Autre site" and fills the box with that address.
    ''' </summary>
    Private Sub ChoixSite_Load(sender As Object, e As EventArgs) Handles Me.Load
        TextBoxAdresse.Text = GetSetting("DataWh", "ListItem", "SITE", "")
        RadioAutre.Checked = TextBoxAdresse.Text <> ""
    End Sub

    ''' <summary>
    ''' The saved address is used only when "Autre site" is checked. The Phil-Ouest page is opened
    ''' otherwise. MF is written only when Phil-Ouest is chosen with the box ticked, so the box has
    ''' no effect on the other choice.
    ''' </summary>
    Private Sub ButtonOK_Click(sender As Object, e As EventArgs) Handles ButtonOK.Click
        Dim adresse As String = frm_Navigateur.PAGE_PRINCIPALE
        If RadioAutre.Checked Then
            adresse = Trim(TextBoxAdresse.Text)
            SaveSetting("DataWh", "ListItem", "SITE", adresse)
        ElseIf CheckBoxNePlusDemander.Checked Then
            SaveSetting("DataWh", "ListItem", "MF", "1")
        End If
        Close()
        ' ADRESSE_A_LANCER must be set before ShowDialog, which blocks until the browser form is
        ' closed.
        Accueil.FrmNAV.ADRESSE_A_LANCER = adresse
        Accueil.FrmNAV.ShowDialog()
    End Sub
End Class
