Imports System.Drawing
Imports System.Windows.Forms

' The record's image: shown, deleted and kept by the save; pasted only into a record.
<Collection("ui")>
Public Class ImagesTests

    Private Shared Function Image(couleur As Color) As Bitmap
        Dim b As New Bitmap(8, 6)
        Using g As Graphics = Graphics.FromImage(b)
            g.Clear(couleur)
        End Using
        Return b
    End Function

    Private Shared Function Avers() As Object
        Return Valeur("SELECT Avers FROM Monnaie WHERE Seq = 1")
    End Function

    <Fact>
    Public Sub TheRecordShowsItsImageAndDeletingItIsSaved()
        Preparer(1)
        Using flux As New IO.MemoryStream()
            Image(Color.Red).Save(flux, Imaging.ImageFormat.Png)
            Valeur("UPDATE Monnaie SET Avers = ? WHERE Seq = 1", flux.ToArray())
        End Using
        RunUi(Sub()
                  Dim f As Collec.Accueil = Start()
                  Assert.Equal(Color.Red.ToArgb(), CType(f.AversPictureBox.Image, Bitmap).GetPixel(3, 3).ToArgb())
                  f.Button_Sup_Image.PerformClick()
                  f.EnregistrerToolStripMenuItem.PerformClick()
                  f.Close()
              End Sub)
        Assert.Equal(DBNull.Value, Avers())
    End Sub

    <Fact>
    Public Sub NoRecordTakesNoImage()
        Preparer()
        Dim messages As New List(Of String)
        RunUi(Sub()
                  Dim f As Collec.Accueil = Start()
                  Clipboard.SetImage(Image(Color.Green))
                  f.Button_Paste.PerformClick()
                  Assert.Null(f.AversPictureBox.Image)
                  f.Close()
              End Sub,
              Function(form)
                  messages.Add(form.Text)
                  Return Click(form, "OK")
              End Function)
        Assert.Equal({"Image"}, messages)
    End Sub
End Class
