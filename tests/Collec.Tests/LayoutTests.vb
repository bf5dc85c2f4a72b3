Imports System.Windows.Forms

' Moving and resizing the record's fields, kept for the next start.
<Collection("ui")>
Public Class LayoutTests

    ' Drags a field as a user's mouse does: pressed at (x, y) in the field, moved by (dx, dy)
    ' and released, the pointer itself following.
    Private Shared Sub Glisser(c As Control, x As Integer, y As Integer, dx As Integer, dy As Integer)
        ' Glisser replays a left-button press, move and release through a control's protected
        ' mouse handlers, moving the real cursor so the form reads the positions a user would
        ' produce. The first test drags and resizes fields with layout editing on, restarts the
        ' form to see the layout restored, then changes the LRX setting and checks that the kept
        ' layout is dropped. The second test moves and widens the album group box and compares the
        ' GBL and GBW settings with the reopened form.
        Dim ecran As Drawing.Point = c.PointToScreen(New Drawing.Point(x, y))
        ' Item2 multiplies the offset: the press happens at the start point, and the move and
        ' release at start plus (dx, dy), so with dx = 20 both are 20 pixels right of the press.
        For Each etape In {Tuple.Create("OnMouseDown", 0), Tuple.Create("OnMouseMove", 1), Tuple.Create("OnMouseUp", 1)}
            Cursor.Position = New Drawing.Point(ecran.X + dx * etape.Item2, ecran.Y + dy * etape.Item2)
            Dim local As Drawing.Point = c.PointToClient(Cursor.Position)
            ' The handlers are Protected, hence reflection; the cursor position is converted back
            ' to client coordinates because MouseEventArgs carries positions relative to the
            ' control.
            GetType(Control).GetMethod(etape.Item1, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, {New MouseEventArgs(MouseButtons.Left, 1, local.X, local.Y, 0)})
        Next
    End Sub

    <Fact>
    Public Sub DragAndResizeAreKeptForTheNextStart()
        Preparer()
        Dim gauche, haut, largeur, largeurNotes, hautAlbum As Integer
        RunUi(Sub()
                  Dim f As Collec.Accueil = Start()
                  ' Drags only act with AUTORISER_DRAG set; on the second start, where it is not
                  ' set, the same drag leaves the field where it is.
                  f.AUTORISER_DRAG = True
                  gauche = f.TextBoxParticularite.Left + 20
                  haut = f.TextBoxParticularite.Top + 10
                  Glisser(f.TextBoxParticularite, 5, 5, 20, 10)
                  Assert.Equal(gauche, f.TextBoxParticularite.Left)
                  Assert.Equal(haut, f.TextBoxParticularite.Top)
                  ' Grabbed by its right edge, the field widens, then narrows.
                  largeur = f.TextBoxParticularite.Width + 10
                  ' Pressed 4 pixels inside the right edge, the drag resizes instead of moving:
                  ' +30 then -20 leaves the width 10 wider and Left unchanged.
                  Glisser(f.TextBoxParticularite, f.TextBoxParticularite.ClientSize.Width - 4, 5, 30, 0)
                  Glisser(f.TextBoxParticularite, f.TextBoxParticularite.ClientSize.Width - 4, 5, -20, 0)
                  Assert.Equal(gauche, f.TextBoxParticularite.Left)
                  Assert.Equal(largeur, f.TextBoxParticularite.Width)
                  ' Commentaires is grabbed left of its scrollbar.
                  Dim notes As Integer = f.NotesTextBox.Left
                  largeurNotes = f.NotesTextBox.Width + 40
                  ' The press point is 3 pixels left of the vertical scrollbar, on the text area
                  ' near the right edge, and the 40-pixel drag widens the box by exactly 40.
                  Glisser(f.NotesTextBox, f.NotesTextBox.ClientSize.Width - SystemInformation.VerticalScrollBarWidth - 3, 20, 40, 0)
                  Assert.Equal(notes, f.NotesTextBox.Left)
                  Assert.Equal(largeurNotes, f.NotesTextBox.Width)
                  hautAlbum = f.GroupClasseur.Top
                  ' Dragged 21 pixels down; the new Top is only checked after the restart.
                  Glisser(f.GroupClasseur, 10, 10, 0, 21)
                  f.Close()
              End Sub)
        RunUi(Sub()
                  Dim f As Collec.Accueil = Start()
                  Assert.Equal(gauche, f.TextBoxParticularite.Left)
                  Assert.Equal(haut, f.TextBoxParticularite.Top)
                  Assert.Equal(largeur, f.TextBoxParticularite.Width)
                  Assert.Equal(largeurNotes, f.NotesTextBox.Width)
                  Assert.Equal(hautAlbum + 21, f.GroupClasseur.Top)
                  Assert.True(f.EXIST_DEPLACEMENTS)
                  ' Layout editing is off by default: nothing moves.
                  Glisser(f.TextBoxParticularite, 5, 5, 40, 40)
                  Assert.Equal(gauche, f.TextBoxParticularite.Left)
                  f.Close()
              End Sub)
        ' Another screen: the kept layout is dropped, the album box's included.
        SaveSetting("DataWh", "ListItem", "LRX", "640")
        RunUi(Sub()
                  Dim f As Collec.Accueil = Start()
                  Assert.NotEqual(gauche, f.TextBoxParticularite.Left)
                  Assert.NotEqual(largeurNotes, f.NotesTextBox.Width)
                  Assert.Equal(hautAlbum, f.GroupClasseur.Top)
                  Assert.False(f.EXIST_DEPLACEMENTS)
                  f.Close()
              End Sub)
        ' The per-control settings are removed from storage as well as ignored.
        Assert.Equal("", GetSetting("DataWh", "TextBoxParticularite", "left", ""))
    End Sub

    <Fact>
    Public Sub TheAlbumBoxMovesAndWidens()
        Preparer()
        Dim gauche As Integer
        RunUi(Sub()
                  Dim f As Collec.Accueil = Start()
                  f.AUTORISER_DRAG = True
                  ' Moved 15 left, then widened by a press 3 pixels inside the right edge; only
                  ' Left has a computed expectation, while the width is compared with whatever GBW
                  ' holds.
                  gauche = f.GroupClasseur.Left - 15
                  Glisser(f.GroupClasseur, 10, 10, -15, 0)
                  Glisser(f.GroupClasseur, f.GroupClasseur.ClientSize.Width - 3, 10, 25, 0)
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
