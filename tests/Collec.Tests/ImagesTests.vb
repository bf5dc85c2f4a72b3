Imports System.Drawing
Imports System.Windows.Forms

' The record's image: shown, deleted and kept by the save; pasted only into a record.
<Collection("ui")>
Public Class ImagesTests

    ''' <summary>
    ''' An 8×6 image of a single colour, so any pixel inside it, such as (3, 3), gives that colour.
    ''' </summary>
    Private Shared Function Image(couleur As Color) As Bitmap
        Dim b As New Bitmap(8, 6)
        Using g As Graphics = Graphics.FromImage(b)
            g.Clear(couleur)
        End Using
        Return b
    End Function

    Private Shared Function Avers() As Object
        ' Record 1's Avers, DBNull once its image is deleted and saved.
        Return Valeur("SELECT Avers FROM Monnaie WHERE Seq = 1")
    End Function

    <Fact>
    Public Sub TheRecordShowsItsImageAndDeletingItIsSaved()
        Preparer(1)
        Using flux As New IO.MemoryStream()
            Image(Color.Red).Save(flux, Imaging.ImageFormat.Png)
            ' Record 1 starts with a red image, shown as soon as the form starts.
            Valeur("UPDATE Monnaie SET Avers = ? WHERE Seq = 1", flux.ToArray())
        End Using
        Dim messages As New List(Of String)
        RunUi(Sub()
                  Dim f As Collec.Accueil = Start()
                  Assert.Equal(Color.Red.ToArgb(), CType(f.AversPictureBox.Image, Bitmap).GetPixel(3, 3).ToArgb())
                  ' Mono's clipboard gives back no image: the record keeps its own.
                  Clipboard.SetImage(Image(Color.Green))
                  ' The paste shows the no-image message and leaves the red image in place.
                  f.Button_Paste.PerformClick()
                  Assert.Equal(Color.Red.ToArgb(), CType(f.AversPictureBox.Image, Bitmap).GetPixel(3, 3).ToArgb())
                  ' The deletion reaches the database through the save that follows.
                  f.Button_Sup_Image.PerformClick()
                  f.EnregistrerToolStripMenuItem.PerformClick()
                  f.Close()
              End Sub,
              Function(form)
                  messages.Add(Message(form))
                  Return Click(form, "OK")
              End Function)
        ' The only message comes from the paste; the deletion and the save show none.
        Assert.Equal({"Le presse-papiers ne contient pas d'image."}, messages)
        Assert.Equal(DBNull.Value, Avers())
    End Sub

    <Fact>
    Public Sub NoRecordTakesNoImage()
        ' Preparer with no count leaves no record.
        Preparer()
        Dim vert As String = Fichier("collec-vert.png", Color.Green)
        Dim messages As New List(Of String)
        RunUi(Sub()
                  Dim f As Collec.Accueil = Start()
                  ' The file dialog is answered with a real image, yet with no record none is
                  ' shown.
                  f.BtAvers.PerformClick()
                  Assert.Null(f.AversPictureBox.Image)
                  f.Close()
              End Sub,
              Function(form)
                  If form.Text.StartsWith("Open") OrElse form.Text.StartsWith("Ouvrir") Then Return Choisir(form, vert)
                  messages.Add(form.Text)
                  Return Click(form, "OK")
              End Function)
        ' The single refusal is titled Image.
        Assert.Equal({"Image"}, messages)
    End Sub

    Private Shared Function Fichier(nom As String, couleur As Color) As String
        Dim chemin As String = IO.Path.Combine(IO.Path.GetTempPath(), nom)
        ' Writes a single-colour PNG into the temp folder and returns its path.
        Image(couleur).Save(chemin, Imaging.ImageFormat.Png)
        Return chemin
    End Function

    ' "Charger l'image": an image file goes to the record; a file that is not an image does not.
    <Fact>
    Public Sub AnImageFileIsLoadedAndSavedWithTheRecord()
        Preparer(1)
        Dim texte As String = IO.Path.Combine(IO.Path.GetTempPath(), "collec-pas-une-image.png")
        ' A .png name over plain text, so the extension alone cannot make it an image.
        IO.File.WriteAllText(texte, "texte")
        ' The first click gets the text file, the second the blue image.
        Dim choix As New Queue(Of String)({texte, Fichier("collec-bleu.png", Color.Blue)})
        Dim messages As New List(Of String)
        RunUi(Sub()
                  Dim f As Collec.Accueil = Start()
                  f.BtAvers.PerformClick()
                  Assert.Null(f.AversPictureBox.Image)
                  f.BtAvers.PerformClick()
                  f.EnregistrerToolStripMenuItem.PerformClick()
                  f.Close()
              End Sub,
              Function(form)
                  ' The file dialog's title may be English or French.
                  If form.Text.StartsWith("Open") OrElse form.Text.StartsWith("Ouvrir") OrElse form.Text.StartsWith("Importer") Then Return Choisir(form, choix.Dequeue())
                  messages.Add(Message(form))
                  Return Click(form, "OK")
              End Function)
        ' Only the text file gives a message; the blue image is loaded without one.
        Assert.Equal({"Le fichier " & texte & " n'est pas une image."}, messages)
        Using flux As New IO.MemoryStream(CType(Avers(), Byte()))
            ' The saved bytes decode to the blue image.
            Assert.Equal(Color.Blue.ToArgb(), New Bitmap(flux).GetPixel(3, 3).ToArgb())
        End Using
    End Sub

    ' The country's flag: shown from the flags folder, chosen from a file, then set aside.
    <Fact>
    Public Sub TheCountrysFlagIsShownChosenAndRemoved()
        Preparer(1)
        ' The record's country is set so that the flag menu and file name use Belgique.
        Valeur("UPDATE Monnaie SET Pays = 'Belgique' WHERE Seq = 1")
        Dim drapeaux As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "Collection Timbres", "Drapeaux")
        ' The flags folder must exist before a flag can be copied into it.
        IO.Directory.CreateDirectory(drapeaux)
        Dim source As String = Fichier("collec-drapeau.png", Color.Yellow)
        RunUi(Sub()
                  Dim f As Collec.Accueil = Start()
                  ' With no Belgique.png yet the box has no image and a single border.
                  Assert.Null(f.DrapeauPicturebx.Image)
                  Assert.Equal(BorderStyle.FixedSingle, f.DrapeauPicturebx.BorderStyle)
                  ' The menu text names the record's country.
                  Assert.Equal("Choisir un drapeau pour le pays Belgique", f.ToolStripMenuItem25.Text)
                  ' The yellow file is chosen; a copy named after the country appears in the flags
                  ' folder.
                  f.ToolStripMenuItem25.PerformClick()
                  Assert.NotNull(f.DrapeauPicturebx.Image)
                  Assert.True(IO.File.Exists(IO.Path.Combine(drapeaux, "Belgique.png")))
                  ' This item removes the flag from the box; the checks after the run show the
                  ' file renamed to Belgique(1).png, not deleted.
                  f.ToolStripMenuItem23.PerformClick()
                  Assert.Null(f.DrapeauPicturebx.Image)
                  f.Close()
              End Sub,
              Function(form) Choisir(form, source))
        Assert.False(IO.File.Exists(IO.Path.Combine(drapeaux, "Belgique.png")))
        Assert.True(IO.File.Exists(IO.Path.Combine(drapeaux, "Belgique(1).png")))
        RunUi(Sub()
                  ' Putting the file back under the country's name makes the next start show it in
                  ' yellow.
                  IO.File.Move(IO.Path.Combine(drapeaux, "Belgique(1).png"), IO.Path.Combine(drapeaux, "Belgique.png"))
                  Dim f As Collec.Accueil = Start()
                  Assert.Equal(Color.Yellow.ToArgb(), CType(f.DrapeauPicturebx.Image, Bitmap).GetPixel(3, 3).ToArgb())
                  f.Close()
              End Sub)
    End Sub

    ' The photo views: a mosaic and a line per record of the list; past the evaluation's limit, none.
    <Fact>
    Public Sub ThePhotoViewsShowTheRecordsOfTheList()
        Preparer(3)
        Using flux As New IO.MemoryStream()
            Image(Color.Red).Save(flux, Imaging.ImageFormat.Png)
            ' Only record 2 has an image.
            Valeur("UPDATE Monnaie SET Avers = ? WHERE Seq = 2", flux.ToArray())
        End Using
        RunUi(Sub()
                  Dim f As Collec.Accueil = Start()
                  f.ImagesMToolStripMenuItem.PerformClick()
                  Dim vue As Collec.Recap = f.FrmRecap
                  Assert.True(vue.Mosaique.Visible)
                  ' One tile per record; only the second tile's picture box holds an image.
                  Assert.Equal(3, vue.Mosaique.Controls.Count)
                  Assert.Equal({False, True, False}, vue.Mosaique.Controls.Cast(Of Control).Select(Function(c) c.Controls.OfType(Of PictureBox).Single().Image IsNot Nothing))
                  f.TableauRécapitulatifToolStripMenuItem.PerformClick()
                  Assert.True(vue.Lignes.Visible)
                  ' The lines view lists the records in list order by designation.
                  Assert.Equal({"Timbre 1", "Timbre 2", "Timbre 3"}, vue.Lignes.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("Designation").Value)))
                  ' Record 2's image cell is filled.
                  Assert.NotNull(vue.Lignes.Rows(1).Cells("Image").Value)
                  f.TextBoxSearch.Focus()
                  ' The search for Timbre 2 narrows the list to one record.
                  f.TextBoxSearch.Text = "Timbre 2"
                  Appeler(f, "PictureBoxSearch_Click", f.PictureBoxSearch, EventArgs.Empty)
                  ' Reopening the view shows only the searched record.
                  f.ToolStripButton6.PerformClick()
                  Assert.Equal(1, vue.Lignes.RowCount)
                  ' A double-click on row 0 moves the form to that record.
                  Appeler(vue, "Lignes_CellDoubleClick", vue.Lignes, New DataGridViewCellEventArgs(1, 0))
                  Assert.Equal("Timbre 2", f.TextBoxParticularite.Text)
                  f.Close()
              End Sub,
              Function(form) TypeOf form Is Collec.Recap)
        ' With 100 records, past the evaluation's limit, the view must not open.
        Preparer(100)
        Dim messages As New List(Of String)
        RunUi(Sub()
                  Dim f As Collec.Accueil = Start()
                  f.ToolStripButton6.PerformClick()
                  Assert.False(f.FrmRecap.Visible)
                  f.Close()
              End Sub,
              Function(form)
                  messages.Add(form.Text)
                  ' The offer is declined; the only message is the evaluation notice.
                  Return Click(form, "Non", "No")
              End Function)
        Assert.Equal({"Version d'évaluation"}, messages)
    End Sub

    ' "Rechercher l'image" takes the image of the same stamp in the internal base.
    <Fact>
    Public Sub TheRecordsImageIsFoundInTheInternalBase()
        Preparer(2)
        ' Record 2's NbTirage becomes 725, the reference searched in the internal base.
        Valeur("UPDATE Monnaie SET NbTirage = '725' WHERE Seq = 2")
        Dim messages As New List(Of String)
        ' The test server is started on the folder from which the base file is copied below, and
        ' disposed at the end of the block.
        Using ecoute = Global.Serveur.Serveur.Demarrer(IO.Path.Combine(IO.Path.GetTempPath(), "collec-images-base"))
            RunUi(Sub()
                      Dim f As Collec.Accueil = Start()
                      ' The base is not installed yet, which gives the first message.
                      f.RechercherLimageToolStripMenuItem1.PerformClick()
                      ' The base is installed by copying the file to the path the program reads.
                      IO.File.Copy(IO.Path.Combine(IO.Path.GetTempPath(), "collec-images-base", "bf"), f.BaseInterne)
                      Using flux As New IO.MemoryStream()
                          Image(Color.Green).Save(flux, Imaging.ImageFormat.Png)
                          ' Reference 725 gets a green image in the France table.
                          Base.Executer(f.ConnexionBaseInterne, "UPDATE France SET Image1 = ? WHERE Ref = '725'", flux.ToArray())
                      End Using
                      ' The current record is 1, whose NbTirage matches nothing: second message
                      ' and no image.
                      f.RechercherLimageToolStripMenuItem1.PerformClick()
                      Assert.Null(f.AversPictureBox.Image)
                      ' Moving to record 2, whose 725 matches.
                      f.MonnaieBindingSource.MoveLast()
                      f.RechercherLimageToolStripMenuItem1.PerformClick()
                      Assert.Equal(Color.Green.ToArgb(), CType(f.AversPictureBox.Image, Bitmap).GetPixel(3, 3).ToArgb())
                      f.Close()
                  End Sub,
                  Function(form)
                      messages.Add(Message(form))
                      Return Click(form, "OK")
                  End Function)
        End Using
        ' Two messages in order: the base not installed, then no image for record 1's stamp.
        Assert.Equal(2, messages.Count)
        Assert.Contains("n'est pas installée", messages(0))
        Assert.Contains("n'a pas d'image de ce timbre", messages(1))
    End Sub
End Class
