Imports System.Windows.Forms

' Moving and resizing the record's fields, kept for the next start.
<Collection("ui")>
Public Class LayoutTests

    Private Shared Sub Glisser(f As Collec.Accueil, champ As String, x As Integer, y As Integer, dx As Integer, dy As Integer)
        Dim c As Control = CType(f.GetType().GetProperty(champ, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance).GetValue(f), Control)
        For Each etape In {Tuple.Create("MouseDown", x, y), Tuple.Create("MouseMove", x + dx, y + dy), Tuple.Create("MouseUp", x + dx, y + dy)}
            Appeler(f, champ & "_" & etape.Item1, c, New MouseEventArgs(MouseButtons.Left, 1, etape.Item2, etape.Item3, 0))
        Next
    End Sub

    <Fact>
    Public Sub DragAndResizeAreKeptForTheNextStart()
        Preparer()
        Dim gauche, haut, largeur As Integer
        RunUi(Sub()
                  Dim f As Collec.Accueil = Start()
                  f.AUTORISER_DRAG = True
                  gauche = f.TextBoxParticularite.Left + 20
                  haut = f.TextBoxParticularite.Top + 10
                  Glisser(f, "TextBoxParticularite", 5, 5, 20, 10)
                  Assert.Equal(gauche, f.TextBoxParticularite.Left)
                  Assert.Equal(haut, f.TextBoxParticularite.Top)
                  largeur = f.TextBoxParticularite.Width + 30
                  Glisser(f, "TextBoxParticularite", f.TextBoxParticularite.Width - 2, 5, 30, 0)
                  Assert.Equal(largeur, f.TextBoxParticularite.Width)
                  f.Close()
              End Sub)
        RunUi(Sub()
                  Dim f As Collec.Accueil = Start()
                  Assert.Equal(gauche, f.TextBoxParticularite.Left)
                  Assert.Equal(haut, f.TextBoxParticularite.Top)
                  Assert.Equal(largeur, f.TextBoxParticularite.Width)
                  Assert.True(f.EXIST_DEPLACEMENTS)
                  ' Layout editing is off by default: nothing moves.
                  Glisser(f, "TextBoxParticularite", 5, 5, 40, 40)
                  Assert.Equal(gauche, f.TextBoxParticularite.Left)
                  f.Close()
              End Sub)
        ' Another screen: the kept layout is dropped.
        SaveSetting("DataWh", "ListItem", "LRX", "640")
        RunUi(Sub()
                  Dim f As Collec.Accueil = Start()
                  Assert.NotEqual(gauche, f.TextBoxParticularite.Left)
                  Assert.False(f.EXIST_DEPLACEMENTS)
                  f.Close()
              End Sub)
        Assert.Equal("", GetSetting("DataWh", "TextBoxParticularite", "left", ""))
    End Sub

    <Fact>
    Public Sub TheAlbumBoxMovesAndWidens()
        Preparer()
        Dim gauche As Integer
        RunUi(Sub()
                  Dim f As Collec.Accueil = Start()
                  f.AUTORISER_DRAG = True
                  gauche = f.GroupClasseur.Left - 15
                  Glisser(f, "GroupClasseur", 10, 10, -15, 0)
                  Glisser(f, "GroupClasseur", f.GroupClasseur.Width - 1, 10, 25, 0)
                  f.Close()
              End Sub)
        Assert.Equal(gauche.ToString, GetSetting("DataWh", "ListItem", "GBL", ""))
        RunUi(Sub()
                  Dim f As Collec.Accueil = Start()
                  Assert.Equal(gauche, f.GroupClasseur.Left)
                  Assert.Equal(GetSetting("DataWh", "ListItem", "GBW", ""), f.GroupClasseur.Width.ToString)
                  f.Close()
              End Sub)
    End Sub
End Class
