Imports Microsoft.Web.WebView2.Core
Imports Microsoft.Web.WebView2.WinForms

' The program's browser, on the chosen site: the page shown becomes a new record of the current
' collection, its address as the link and its title as the designation. Built in Accueil's
' constructor, so its own constructor does not touch Accueil.
Public Class frm_Navigateur
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Must be set before the form is shown: the Shown handler puts it in the address box and
    ''' navigates to it.
    ''' </summary>
    Public ADRESSE_A_LANCER As String = ""
    Public Const PAGE_PRINCIPALE As String = "https://www.phil-ouest.com/Recherches.php"

    Friend WithEvents TextBoxAdresse As New TextBox()
    Friend WithEvents ButtonAller As New Button()
    Friend WithEvents WebView21 As New WebView2()
    Friend LabelEtat As New Label()
    Friend WithEvents ButtonImporter As New Button()
    Friend WithEvents ButtonFermer As New Button()

    Public Sub New()
        Text = "Importer depuis Internet"
        StartPosition = FormStartPosition.CenterParent
        ClientSize = New Size(800, 560)
        TextBoxAdresse.SetBounds(10, 10, 690, 24)
        TextBoxAdresse.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
        ButtonAller.SetBounds(710, 9, 80, 26)
        ButtonAller.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        ButtonAller.Text = "Aller"
        WebView21.SetBounds(10, 42, 780, 466)
        WebView21.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        LabelEtat.SetBounds(10, 522, 500, 26)
        LabelEtat.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left
        ButtonImporter.SetBounds(520, 520, 180, 28)
        ButtonImporter.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
        ButtonImporter.Text = "Créer une fiche"
        ButtonFermer.SetBounds(710, 520, 80, 28)
        ButtonFermer.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
        ButtonFermer.Text = "Fermer"
        ' Fermer closes a modal showing with Cancel, and as CancelButton it makes Escape do the
        ' same.
        ButtonFermer.DialogResult = DialogResult.Cancel
        Controls.AddRange(New Control() {TextBoxAdresse, ButtonAller, WebView21, LabelEtat, ButtonImporter, ButtonFermer})
        ' Enter in the address box navigates, because Aller is the accept button.
        AcceptButton = ButtonAller
        CancelButton = ButtonFermer
    End Sub

    ' True when the site's page ("principal": its search page) does not answer; nothing is shown.
    Public Function Test_silencieux_Page_bloquee(page As String) As Boolean
        ' The result is the negation of Accueil.accespageTimeOut on PAGE_PRINCIPALE with 5000, so
        ' True means that call reported failure.
        Return Not Accueil.accespageTimeOut(PAGE_PRINCIPALE, 5000)
    End Function

    Private Sub frm_Navigateur_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        TextBoxAdresse.Text = ADRESSE_A_LANCER
        ' The first load goes through the same checks as a typed address; an empty
        ' ADRESSE_A_LANCER only shows "Adresse non valide.".
        ButtonAller.PerformClick()
    End Sub

    Private Sub ButtonAller_Click(sender As Object, e As EventArgs) Handles ButtonAller.Click
        ' Import stays disabled until NavigationCompleted reports success, so a failed load cannot
        ' create a record from the previous page.
        ButtonImporter.Enabled = False
        Dim adresse As Uri = Nothing
        ' Only absolute addresses are accepted, so a bare host name without a scheme is refused.
        If Not Uri.TryCreate(Trim(TextBoxAdresse.Text), UriKind.Absolute, adresse) Then
            LabelEtat.Text = "Adresse non valide."
            Exit Sub
        End If
        LabelEtat.Text = "Chargement..."
        Cursor = Cursors.WaitCursor
        ' Setting Source only starts the navigation, so the wait cursor is restored at once; the
        ' outcome arrives in NavigationCompleted.
        WebView21.Source = adresse
        Cursor = Cursors.Default
    End Sub

    Private Sub WebView21_NavigationCompleted(sender As Object, e As CoreWebView2NavigationCompletedEventArgs) Handles WebView21.NavigationCompleted
        ' Enabled only after a successful navigation, and disabled again after a failed one.
        ButtonImporter.Enabled = e.IsSuccess
        If e.IsSuccess Then
            LabelEtat.Text = WebView21.CoreWebView2.DocumentTitle
        Else
            LabelEtat.Text = "La page n'a pas pu être affichée : elle est bloquée ou introuvable."
        End If
    End Sub

    ' A new record, as "Nouvelle fiche" makes it, within the evaluation's limits.
    Private Sub ButtonImporter_Click(sender As Object, e As EventArgs) Handles ButtonImporter.Click
        Dim avant As Integer = Accueil.MonnaieBindingSource.Count
        Accueil.NouvelEnregistrement()
        ' When NouvelEnregistrement added no record, the count is unchanged and nothing is filled
        ' in.
        If Accueil.MonnaieBindingSource.Count = avant Then Exit Sub
        ' The title is cut to the box's MaxLength; with a limit of 100, a 300-character title
        ' keeps its first 100 characters, and a shorter title is kept whole.
        Accueil.TextBoxParticularite.Text = Mid(WebView21.CoreWebView2.DocumentTitle, 1, Accueil.TextBoxParticularite.MaxLength)
        ' Takes the address of the page now shown, which may differ from the one typed if the site
        ' redirected.
        Accueil.TextBoxLien.Text = WebView21.Source.ToString()
        ' The record is saved at once, so the number reported below belongs to a stored record.
        Accueil.SaveEnregistrement()
        LabelEtat.Text = "Fiche n° " & Accueil.IDTextBox.Text & " créée dans la collection " & Accueil.NOM_COLLEC_COURANTE
    End Sub
End Class
