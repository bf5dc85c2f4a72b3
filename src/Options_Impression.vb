' The table's print options: title, orientation and font size; then the print or the preview,
' as Accueil.TABLEUR_IMP asks.
Public Class Options_Impression
    Inherits System.Windows.Forms.Form

    Friend TextBoxTitre As New TextBox()
    Friend RadioPortrait As New RadioButton() With {.Text = "Portrait"}
    ''' <summary>
    ''' Landscape is checked by default. The font size runs from 6 to 16 and starts at 8.
    ''' </summary>
    Friend RadioPaysage As New RadioButton() With {.Text = "Paysage", .Checked = True}
    Friend NumericTaille As New NumericUpDown() With {.Minimum = 6, .Maximum = 16, .Value = 8}
    Friend WithEvents ButtonOK As New Button()
    Friend ButtonAnnuler As New Button()

    Public Sub New()
        MiseEnPage(Me, "Options d'impression du tableau", 380, 160)
        Dim etiquettes() As String = {"Titre :", "Orientation :", "Taille des caractères :"}
        For i As Integer = 0 To 2
            Controls.Add(New Label() With {.Text = etiquettes(i), .Bounds = New Rectangle(10, 13 + 32 * i, 140, 20)})
        Next
        TextBoxTitre.SetBounds(150, 10, 220, 22)
        RadioPortrait.SetBounds(150, 42, 90, 22)
        RadioPaysage.SetBounds(250, 42, 90, 22)
        NumericTaille.SetBounds(150, 74, 60, 22)
        Controls.AddRange(New Control() {TextBoxTitre, RadioPortrait, RadioPaysage, NumericTaille})
        BoutonsOKAnnuler(Me, ButtonOK, ButtonAnnuler, 125)
    End Sub

    Private Sub Options_Impression_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The title shares the "TIT" key with the Options form and falls back to the current
        ' collection's name.
        TextBoxTitre.Text = GetSetting("DataWh", "ListItem", "TIT", Accueil.NOM_COLLEC_COURANTE)
        ' The orientation can be chosen only when printing. For a preview both choices are
        ' disabled and keep their checked state.
        RadioPaysage.Enabled = Accueil.TABLEUR_IMP = "Impression"
        RadioPortrait.Enabled = RadioPaysage.Enabled
    End Sub

    ' The preview is always landscape.
    Private Sub ButtonOK_Click(sender As Object, e As EventArgs) Handles ButtonOK.Click
        ' The title and the font size are stored whatever the mode, before the dialog closes and
        ' the print or preview starts.
        SaveSetting("DataWh", "ListItem", "TIT", TextBoxTitre.Text)
        Accueil.TAILLE_POLICE = CInt(NumericTaille.Value)
        Close()
        If Accueil.TABLEUR_IMP = "Impression" Then
            ' Only the print receives the orientation, passed as True for landscape.
            Accueil.ImpressionTableau(RadioPaysage.Checked)
        Else
            Accueil.AperçuTableau()
        End If
    End Sub
End Class
