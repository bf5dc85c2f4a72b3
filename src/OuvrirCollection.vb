' Opens another collection. Opened from the collection's name on the main form
' (AppelTextBoxCollecCourante), it drops down under that name.
Public Class OuvrirCollection
    Inherits DialogueCollection

    ''' <summary>
    ''' The caller sets this before showing the dialog. FormClosed resets it to False, so the next
    ''' opening from anywhere else is centred.
    ''' </summary>
    Public AppelTextBoxCollecCourante As Boolean

    Public Sub New()
        MyBase.New("Ouvrir une collection", True, "")
    End Sub

    Private Sub OuvrirCollection_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        RemplirListe()
        If AppelTextBoxCollecCourante Then
            Dim boite As TextBox = Accueil.TextBoxCollecCourante
            StartPosition = FormStartPosition.Manual
            ' This is the screen point of the box's lower-left corner, so the list appears right
            ' under the collection name.
            Location = boite.PointToScreen(New Point(0, boite.Height))
        Else
            StartPosition = FormStartPosition.CenterParent
        End If
    End Sub

    Private Sub OuvrirCollection_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        AppelTextBoxCollecCourante = False
    End Sub

    Private Sub ListeCollections_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles ListeCollections.DoubleClick
        ' A double click takes the same path as the OK button.
        ButtonOK.PerformClick()
    End Sub

    Protected Overrides Function Appliquer() As Boolean
        ' With no collection selected, nothing opens and False is returned.
        If ListeCollections.SelectedItem Is Nothing Then Return False
        Ouvrir(ListeCollections.SelectedItem.ToString)
        Return True
    End Function
End Class
