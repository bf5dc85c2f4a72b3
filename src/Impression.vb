' The toolbar's "Impressions": what to print (the current record, every record of the list, the
' table), printed or previewed.
Public Class Impression
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The dialog opens with the current record chosen. The three choices sit 26 px apart, at y =
    ''' 10, 36 and 62, above the row of buttons at y = 100.
    ''' </summary>
    Friend RadioFiche As New RadioButton() With {.Text = "La fiche courante", .Checked = True}
    Friend RadioFiches As New RadioButton() With {.Text = "Toutes les fiches de la liste"}
    Friend RadioTableau As New RadioButton() With {.Text = "Le tableau"}
    Friend WithEvents ButtonImprimer As New Button() With {.Text = "Imprimer"}
    Friend WithEvents ButtonApercu As New Button() With {.Text = "Aperçu"}
    Friend ButtonAnnuler As New Button() With {.Text = "Annuler", .DialogResult = DialogResult.Cancel}

    Public Sub New()
        MiseEnPage(Me, "Impressions", 330, 140)
        Dim choix() As RadioButton = {RadioFiche, RadioFiches, RadioTableau}
        For i As Integer = 0 To 2
            choix(i).SetBounds(10, 10 + 26 * i, 300, 22)
        Next
        ButtonImprimer.SetBounds(60, 100, 80, 26)
        ButtonApercu.SetBounds(150, 100, 80, 26)
        ButtonAnnuler.SetBounds(240, 100, 80, 26)
        Controls.AddRange(New Control() {RadioFiche, RadioFiches, RadioTableau, ButtonImprimer, ButtonApercu, ButtonAnnuler})
        ' Escape presses Annuler, whose DialogResult of Cancel closes the dialog with nothing
        ' printed.
        CancelButton = ButtonAnnuler
    End Sub

    ''' <summary>
    ''' The dialog closes before the printing starts, so it is off the screen while the main form
    ''' prints. The table goes through Options_Impression, which reads TABLEUR_IMP on Load and on OK
    ''' to choose between print and preview, so that value must be set before ShowDialog.
    ''' </summary>
    Private Sub ButtonImprimer_Click(sender As Object, e As EventArgs) Handles ButtonImprimer.Click
        Close()
        If RadioFiche.Checked Then
            Accueil.ImpressionUnitaire()
        ElseIf RadioFiches.Checked Then
            Accueil.ImpressionMultiple()
        Else
            Accueil.TABLEUR_IMP = "Impression"
            Options_Impression.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Takes the same three branches as ButtonImprimer_Click, with the preview calls. The value
    ''' "Aperçu" makes Options_Impression disable the orientation choices.
    ''' </summary>
    Private Sub ButtonApercu_Click(sender As Object, e As EventArgs) Handles ButtonApercu.Click
        Close()
        If RadioFiche.Checked Then
            Accueil.AperçuUnitaire()
        ElseIf RadioFiches.Checked Then
            Accueil.AperçuMultiple()
        Else
            Accueil.TABLEUR_IMP = "Aperçu"
            Options_Impression.ShowDialog()
        End If
    End Sub
End Class
