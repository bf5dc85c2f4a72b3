Imports System.IO

' The photo views of the list that the main window shows: a line per record ("Images par lignes",
' ORIGINE_LANCRECAP "Menu_ligne") or a mosaic of the images. A double click goes to the record.
' Built in Accueil's constructor, so its own constructor does not touch Accueil.
Public Class Recap
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The filter label is docked at the top. It is added last, so it takes its strip before the
    ''' two Fill views share the space below it.
    ''' </summary>
    Friend LabelFiltre As New Label() With {.Dock = DockStyle.Top, .Height = 24, .TextAlign = ContentAlignment.MiddleLeft}
    Friend WithEvents Lignes As New DataGridView() With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False, .RowHeadersVisible = False, .SelectionMode = DataGridViewSelectionMode.FullRowSelect}
    Friend Mosaique As New FlowLayoutPanel() With {.Dock = DockStyle.Fill, .AutoScroll = True}

    Public Sub New()
        Text = "Aperçu des photos"
        ClientSize = New Size(800, 600)
        Lignes.Columns.Add(New DataGridViewImageColumn() With {.Name = "Image", .HeaderText = "Image", .Width = 110, .ImageLayout = DataGridViewImageCellLayout.Zoom})
        ' The column order must match the values that Remplir passes to Rows.Add: image, number,
        ' designation, country, year.
        For Each colonne As String() In {({"Num", "N°"}), ({"Designation", "Désignation"}), ({"Pays", "Pays"}), ({"Annee", "Année"})}
            Lignes.Columns.Add(colonne(0), colonne(1))
        Next
        Lignes.Columns("Designation").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        Lignes.RowTemplate.Height = 100
        Controls.AddRange(New Control() {Lignes, Mosaique, LabelFiltre})
    End Sub

    ' Each showing reads the list again.
    Public Shadows Sub Show()
        ' Show is declared Shadows, so Remplir runs only when Show is called through a Recap
        ' reference, not through a Form one.
        Remplir()
        MyBase.Show()
    End Sub

    Private Sub Remplir()
        ' Both the grid and the mosaic are rebuilt from empty on each call; only one of them is
        ' visible.
        Dim parLignes As Boolean = Accueil.ORIGINE_LANCRECAP = "Menu_ligne"
        Text = If(parLignes, "Images par lignes", "Images en mosaïque") & " - " & Accueil.NOM_COLLEC_COURANTE
        LabelFiltre.Text = If(Accueil.CHAMPS_FILTRE_RECAP = "Afficher tout", "Toutes les fiches", "Recherche : " & Accueil.CHAMPS_FILTRE_RECAP & " = " & Accueil.VALEUR_FILTRE_RECAP)
        Lignes.Visible = parLignes
        Mosaique.Visible = Not parLignes
        Lignes.Rows.Clear()
        Mosaique.Controls.Clear()
        ' The rows come from the binding source's list, so the views follow the main form's
        ' current filter and order.
        For Each fiche As DataRowView In Accueil.MonnaieBindingSource.List
            Dim image As Image = Nothing
            ' An image that cannot be read leaves the record without a picture instead of stopping
            ' the fill.
            If Not IsDBNull(fiche("Avers")) Then
                Try
                    image = Image.FromStream(New MemoryStream(CType(fiche("Avers"), Byte())))
                Catch ex As Exception
                End Try
            End If
            ' A record with no number gets 0.
            Dim numero As Integer = If(IsDBNull(fiche("Seq")), 0, CInt(fiche("Seq")))
            If parLignes Then
                ' The designation column takes the Particularite field.
                Lignes.Rows.Add(image, numero, fiche("Particularite"), fiche("Pays"), fiche("Année"))
            Else
                Dim vignette As New PictureBox() With {.Image = image, .Size = New Size(120, 120), .SizeMode = PictureBoxSizeMode.Zoom, .BorderStyle = BorderStyle.FixedSingle, .Tag = numero}
                Dim legende As New Label() With {.Text = "n° " & numero & " " & Convert.ToString(fiche("Particularite")), .Width = 120, .Height = 20, .Dock = DockStyle.Bottom}
                Dim cadre As New Panel() With {.Size = New Size(124, 146), .Tag = numero}
                cadre.Controls.AddRange(New Control() {vignette, legende})
                ' numero is declared inside the loop, so each thumbnail keeps its own record
                ' number.
                AddHandler vignette.DoubleClick, Sub() Accueil.NaviguerVersFiche(numero)
                Mosaique.Controls.Add(cadre)
            End If
        Next
    End Sub

    Private Sub Lignes_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles Lignes.CellDoubleClick
        ' RowIndex is -1 for the header row, and that case is ignored.
        If e.RowIndex >= 0 Then Accueil.NaviguerVersFiche(CInt(Lignes.Rows(e.RowIndex).Cells("Num").Value))
    End Sub
End Class
