' The layout of the record's fields that the user moved or resized (AUTORISER_DRAG): kept per
' control (settings DataWh\<control>: left, top, width, height) and brought back at the start.
Partial Public Class Accueil
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Walks the tree depth first, each parent before its children. A control with an empty Name is
    ''' left out, but its children are still searched.
    ''' </summary>
    Private Function Controles(ByVal parent As Control) As List(Of Control)
        Dim liste As New List(Of Control)
        For Each c As Control In parent.Controls
            If c.Name <> "" Then liste.Add(c)
            liste.AddRange(Controles(c))
        Next
        Return liste
    End Function

    ''' <summary>
    ''' Each of the four values is read on its own and an empty one is skipped, so a control can get
    ''' back only some of them. Val turns a non-numeric value into 0.
    ''' </summary>
    Sub PositionnerControles()
        For Each c As Control In Controles(Me)
            For Each cote As String In {"left", "top", "width", "height"}
                Dim valeur As String = GetSetting("DataWh", c.Name, cote, "")
                If valeur = "" Then Continue For
                Select Case cote
                    Case "left" : c.Left = Val(valeur)
                    Case "top" : c.Top = Val(valeur)
                    Case "width" : c.Width = Val(valeur)
                    Case "height" : c.Height = Val(valeur)
                End Select
                ' A single restored value is enough to set EXIST_DEPLACEMENTS.
                EXIST_DEPLACEMENTS = True
            Next
        Next
        ' The group box's left and width are kept under section ListItem rather than under its own
        ' name, so they are restored here. Its top, saved under section GroupClasseur, is restored
        ' by the loop above for a control of that name.
        If GetSetting("DataWh", "ListItem", "GBL", "") <> "" Then GroupClasseur.Left = Val(GetSetting("DataWh", "ListItem", "GBL", ""))
        If GetSetting("DataWh", "ListItem", "GBW", "") <> "" Then GroupClasseur.Width = Val(GetSetting("DataWh", "ListItem", "GBW", ""))
    End Sub

    ' After a change of screen the kept layout no longer fits: the fields take the designer's.
    Sub ReinitialiserPositionsControles()
        For Each c As Control In Controles(Me)
            ' Only a control with at least one stored value is deleted. The four values are
            ' joined, so the result is empty only when none of them is stored.
            If GetSetting("DataWh", c.Name, "left", "") & GetSetting("DataWh", c.Name, "top", "") & GetSetting("DataWh", c.Name, "width", "") & GetSetting("DataWh", c.Name, "height", "") = "" Then Continue For
            Try
                DeleteSetting("DataWh", c.Name)
            Catch ex As Exception
            End Try
        Next
        ' The GBL and GBW values under ListItem are not touched by this loop.
        EXIST_DEPLACEMENTS = False
    End Sub

    ' The album's box moves as a whole, or widens from its right edge (settings GBL, GBW).
    Private Sub GroupClasseur_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles GroupClasseur.MouseDown
        ' Only the left button starts an action, and only while AUTORISER_DRAG is on.
        If Not AUTORISER_DRAG OrElse e.Button <> MouseButtons.Left Then Exit Sub
        If IsNearRightEdge(GroupClasseur, e.X) Then
            isResizing = True
            startX = e.X
            startWidth = GroupClasseur.Width
        Else
            isDragging = True
            ' The grab point, in the box's own coordinates.
            offsetX = e.X
            offsetY = e.Y
            Me.Cursor = Cursors.SizeAll
        End If
    End Sub

    Private Sub GroupClasseur_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles GroupClasseur.MouseMove
        If Not AUTORISER_DRAG Then Exit Sub
        If isResizing Then
            ' The box's left edge stays put during a resize, so e.X - startX is how far the mouse
            ' moved. Example: startWidth 300, startX 290 and e.X 340 give 350. The width never
            ' drops below 50.
            GroupClasseur.Width = Math.Max(50, startWidth + e.X - startX)
        ElseIf isDragging Then
            GroupClasseur.BringToFront()
            ' e.X is measured from the box, which moves with it. Adding e.X - offsetX keeps the
            ' grab point under the cursor. Example: offsetX 10 and e.X 25 move Left by 15.
            GroupClasseur.Left = e.X + GroupClasseur.Left - offsetX
            GroupClasseur.Top = e.Y + GroupClasseur.Top - offsetY
        Else
            ' With no button held, only the cursor changes, to show which action a press would
            ' start.
            GroupClasseur.Cursor = If(IsNearRightEdge(GroupClasseur, e.X), Cursors.SizeWE, Cursors.SizeAll)
        End If
    End Sub

    Private Sub GroupClasseur_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles GroupClasseur.MouseUp
        ' A release that follows no drag or resize saves nothing.
        If Not (isDragging Or isResizing) Then Exit Sub
        isDragging = False
        isResizing = False
        Me.Cursor = Cursors.Default
        ' Left, width and top are all saved, whichever action took place.
        SaveSetting("DataWh", "ListItem", "GBL", CStr(GroupClasseur.Left))
        SaveSetting("DataWh", "ListItem", "GBW", CStr(GroupClasseur.Width))
        SaveSetting("DataWh", "GroupClasseur", "top", CStr(GroupClasseur.Top))
    End Sub
End Class

' The record's image: loaded, pasted, deleted, copied and enlarged.
Partial Public Class Accueil

    ' The image goes to the current record, which keeps it when it is saved (SAVE_IMAGE).
    Private Sub DonnerImage(ByVal image As Image)
        ' Without a current record the image is not shown and SAVE_IMAGE stays as it was.
        If MonnaieBindingSource.Current Is Nothing Then
            MsgBox("Veuillez d'abord créer une fiche, par le menu Fiche/Nouvelle fiche", MsgBoxStyle.Information, "Image")
            Exit Sub
        End If
        AversPictureBox.Image = image
        ' Passing Nothing clears the image and still marks it for saving.
        SAVE_IMAGE = True
    End Sub

    Private Sub Button_Paste_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_Paste.Click, CollerLimageToolStripMenuItem.Click
        ' Mono may say that the clipboard holds an image and give none.
        Dim image As Image = If(Clipboard.ContainsImage(), Clipboard.GetImage(), Nothing)
        ' Both a missing image and an empty result from GetImage end up here.
        If image IsNot Nothing Then
            DonnerImage(image)
        Else
            MsgBox("Le presse-papiers ne contient pas d'image.", MsgBoxStyle.Information, "Coller l'image")
        End If
    End Sub

    Private Sub Button_Sup_Image_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_Sup_Image.Click, SupprimerLimageToolStripMenuItem.Click
        ' With no image there is nothing to delete, so SAVE_IMAGE is not set.
        If AversPictureBox.Image Is Nothing Then Exit Sub
        DonnerImage(Nothing)
    End Sub

    Private Sub ToolStripMenuItem24_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripMenuItem24.Click
        If AversPictureBox.Image IsNot Nothing Then Clipboard.SetImage(AversPictureBox.Image)
    End Sub

    Private Sub PictureBox1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PictureBox1.Click
        If AversPictureBox.Image IsNot Nothing Then ImageTimbre.ShowDialog()
    End Sub

    ' The record's image, looked up in the internal base: the first stamp of the same reference,
    ' or of the same designation, that has one.
    Sub RechercherImage()
        If MonnaieBindingSource.Current Is Nothing Then
            ' With no current record, DonnerImage only shows its message.
            DonnerImage(Nothing)
            Exit Sub
        End If
        If Not IO.File.Exists(BaseInterne) Then
            MsgBox("L'image est recherchée dans la base interne, qui n'est pas installée." & vbCrLf & "Téléchargez-la par le menu Base Interne.", MsgBoxStyle.Information, "Rechercher l'image")
            Exit Sub
        End If
        Dim octets As Object = Nothing
        Using cnx As New OleDb.OleDbConnection(ConnexionBaseInterne)
            cnx.Open()
            ' OLE DB binds the ? markers by position, so the two parameters must be added in this
            ' order. Ref <> '' keeps a blank reference from matching every row whose Ref is blank.
            Dim cmd As New OleDb.OleDbCommand("SELECT Image, Image1 FROM France WHERE (Ref = ? AND Ref <> '') OR Designation = ? ORDER BY Seq", cnx)
            cmd.Parameters.AddWithValue("@Ref", Trim(txtboxNbTirages.Text))
            cmd.Parameters.AddWithValue("@Designation", Trim(TextBoxParticularite.Text))
            Using lecteur As OleDb.OleDbDataReader = cmd.ExecuteReader()
                ' The loop stops at the first row, in Seq order, that has an image. Within that
                ' row, Image is preferred to Image1.
                While octets Is Nothing AndAlso lecteur.Read()
                    If Not IsDBNull(lecteur("Image")) Then octets = lecteur("Image") Else If Not IsDBNull(lecteur("Image1")) Then octets = lecteur("Image1")
                End While
            End Using
        End Using
        If octets Is Nothing Then
            MsgBox("La base interne n'a pas d'image de ce timbre.", MsgBoxStyle.Information, "Rechercher l'image")
        Else
            DonnerImage(Image.FromStream(New IO.MemoryStream(CType(octets, Byte()))))
        End If
    End Sub

    ' The photo view as a mosaic of the list's images.
    Private Sub ImagesMToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ImagesMToolStripMenuItem.Click
        If ControlEvalTropdeFiches() Then Exit Sub
        SaveEnregistrement()
        ' The value is set before Show, so it is in place when the form opens.
        ORIGINE_LANCRECAP = "Menu_mosaique"
        FrmRecap = Recap
        FrmRecap.Show()
        FrmRecap.BringToFront()
    End Sub
End Class
