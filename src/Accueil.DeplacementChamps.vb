' Lets the user move and resize fields of the form with the left mouse button, and stores each new
' place with SaveSetting under the application name "DataWh", with one section per control and the
' keys "left", "top", "width" or "height". Each field follows the same cycle. MouseDown runs only
' when AUTORISER_DRAG is true and stores an anchor. MouseMove applies the mouse's offset from that
' anchor. MouseUp, and also MouseLeave for the three combo boxes, clears the flag and saves the
' result. The flags isDragging, isResizing and isResizingV and the anchors offsetX, offsetY,
' startX, startY, startWidth and startHeight are shared by every field, so a MouseMove relies on
' the MouseDown of the same control having set them. Most fields carry companion controls, such as
' their label and side button, by the same offset, and the save covers the whole group.
Partial Public Class Accueil
    Inherits Form
#Region "EVENT PARTIAL on utilise pour Dragging and Resizing Controls"


    ''' <summary>
    ''' Ends a move or width change of TextBoxGraveur. After a move, Label16's place is saved
    ''' together with the box's, so the two are stored as one group. The width is saved only when a
    ''' resize was in progress.
    ''' </summary>
    Private Sub TextBoxGraveur_MouseUp(sender As Object, e As MouseEventArgs) Handles TextBoxGraveur.MouseUp
        If isDragging Then
            ' Raising the box on release keeps it above any control it was dropped onto.
            TextBoxGraveur.BringToFront()
            isDragging = False
            Me.Cursor = Cursors.Default
            ' SaveSetting turns each integer into text. It stores the text under "DataWh", in a
            ' section named after the control, with the coordinate as the key.
            SaveSetting("DataWh", "TextBoxGraveur", "left", TextBoxGraveur.Left)
            SaveSetting("DataWh", "TextBoxGraveur", "top", TextBoxGraveur.Top)
            SaveSetting("DataWh", "Label16", "left", Label16.Left)
            SaveSetting("DataWh", "Label16", "top", Label16.Top)
        End If
        If isResizing Then
            isResizing = False
            SaveSetting("DataWh", "TextBoxGraveur", "width", TextBoxGraveur.Width)
        End If
    End Sub

    ''' <summary>
    ''' A left press inside the right-edge zone reported by IsNearRightEdge starts a width change,
    ''' anchored at startX and startWidth. Any other left press starts a move, anchored at the press
    ''' point. Both anchors are in the box's own coordinates. Other buttons leave every flag
    ''' untouched.
    ''' </summary>
    Private Sub TextBoxLien_MouseDown(sender As Object, e As MouseEventArgs) Handles TextBoxLien.MouseDown
        If Not AUTORISER_DRAG Then Return
        If e.Button = MouseButtons.Left Then
            If IsNearRightEdge(CType(sender, Control), e.X) Then
                isResizing = True
                startX = e.X
                startWidth = TextBoxLien.Width
            Else
                isDragging = True
                offsetX = e.X
                offsetY = e.Y
                Me.Cursor = Cursors.SizeAll
            End If
        End If
    End Sub

    Private Sub TextBoxLien_MouseMove(sender As Object, e As MouseEventArgs) Handles TextBoxLien.MouseMove
        If Not AUTORISER_DRAG Then Return
        If isResizing Then
            ' e.X is measured from the box's left edge, which does not move during a resize, so
            ' the width follows the mouse. For example, startWidth 200, startX 195 and e.X 220
            ' give 225.
            Dim newWidth As Integer = startWidth + (e.X - startX)
            ' Définissez une largeur minimale
            If newWidth > 10 Then
                ' txtLien is given the same width so the pair stays aligned. Widths of 10 or less
                ' are skipped, and the box keeps its last accepted width.
                TextBoxLien.Width = newWidth
                txtLien.Width = newWidth
            End If
        ElseIf isDragging Then
            ' e.X minus offsetX is how far the mouse has moved from the grip point. Adding it to
            ' Left keeps the grip point under the cursor: Left 100, offsetX 10 and e.X 15 give
            ' 105. txtLien, TextBoxLien and ButtonEditer all get the same shift, so they move as
            ' one block.
            txtLien.Left = e.X + txtLien.Left - offsetX
            txtLien.Top = e.Y + txtLien.Top - offsetY

            'deplacer le control et son label
            TextBoxLien.Left = e.X + TextBoxLien.Left - offsetX
            TextBoxLien.Top = e.Y + TextBoxLien.Top - offsetY

            'deplacer le control bonton Editer et son label
            ButtonEditer.Left = e.X + ButtonEditer.Left - offsetX
            ButtonEditer.Top = e.Y + ButtonEditer.Top - offsetY

        Else
            ' With no gesture running, hovering only sets the cursor hint: a horizontal arrow near
            ' the right edge, and a move cross elsewhere.
            If IsNearRightEdge(CType(sender, Control), e.X) Then
                TextBoxLien.Cursor = Cursors.SizeWE
            Else
                TextBoxLien.Cursor = Cursors.SizeAll
            End If
        End If
    End Sub

    ''' <summary>
    ''' After a move, all three members of the block are saved, because MouseMove shifted each of
    ''' them. After a resize, both widths are saved, because they were changed together.
    ''' </summary>
    Private Sub TextBoxLien_MouseUp(sender As Object, e As MouseEventArgs) Handles TextBoxLien.MouseUp
        If isDragging Then
            isDragging = False
            Me.Cursor = Cursors.Default
            ' Sauvegarder la position actuelle de txtLien
            SaveSetting("DataWh", "txtLien", "left", txtLien.Left)
            SaveSetting("DataWh", "txtLien", "top", txtLien.Top)
            ' Sauvegarder la position actuelle de TextBoxLien
            SaveSetting("DataWh", "TextBoxLien", "left", TextBoxLien.Left)
            SaveSetting("DataWh", "TextBoxLien", "top", TextBoxLien.Top)
            ' Sauvegarder la position actuelle de ButtonEditer
            SaveSetting("DataWh", "ButtonEditer", "left", ButtonEditer.Left)
            SaveSetting("DataWh", "ButtonEditer", "top", ButtonEditer.Top)
        End If
        If isResizing Then
            isResizing = False
            SaveSetting("DataWh", "TextBoxLien", "width", TextBoxLien.Width)
            SaveSetting("DataWh", "txtLien", "width", txtLien.Width)
        End If
    End Sub
    ''' <summary>
    ''' txtLien has no resize zone. Any left press starts a move of the same three-control block
    ''' that TextBoxLien drags.
    ''' </summary>
    Private Sub txtLien_MouseDown(sender As Object, e As MouseEventArgs) Handles txtLien.MouseDown
        If Not AUTORISER_DRAG Then Return
        If e.Button = MouseButtons.Left Then
            isDragging = True
            offsetX = e.X
            offsetY = e.Y
            Me.Cursor = Cursors.SizeAll
            initialPosition = Math.Sqrt(txtLien.Left ^ 2 + txtLien.Top ^ 2)
        End If
    End Sub

    ''' <summary>
    ''' Applies the same shift as TextBoxLien_MouseMove, so dragging from either control places the
    ''' block the same way. Here the offsets are in txtLien's coordinates, taken at its own press.
    ''' </summary>
    Private Sub txtLien_MouseMove(sender As Object, e As MouseEventArgs) Handles txtLien.MouseMove
        If isDragging Then
            txtLien.Left = e.X + txtLien.Left - offsetX
            txtLien.Top = e.Y + txtLien.Top - offsetY

            'deplacer le control et son label
            TextBoxLien.Left = e.X + TextBoxLien.Left - offsetX
            TextBoxLien.Top = e.Y + TextBoxLien.Top - offsetY

            'deplacer le control bonton Editer et son label
            ButtonEditer.Left = e.X + ButtonEditer.Left - offsetX
            ButtonEditer.Top = e.Y + ButtonEditer.Top - offsetY
        End If
    End Sub

    ''' <summary>
    ''' txtLien never starts a resize, so only the block's positions are saved here.
    ''' </summary>
    Private Sub txtLien_MouseUp(sender As Object, e As MouseEventArgs) Handles txtLien.MouseUp
        If isDragging Then
            isDragging = False
            Me.Cursor = Cursors.Default
            ' Sauvegarder la position actuelle de txtLien
            SaveSetting("DataWh", "txtLien", "left", txtLien.Left)
            SaveSetting("DataWh", "txtLien", "top", txtLien.Top)
            ' Sauvegarder la position actuelle de TextBoxLien
            SaveSetting("DataWh", "TextBoxLien", "left", TextBoxLien.Left)
            SaveSetting("DataWh", "TextBoxLien", "top", TextBoxLien.Top)
            ' Sauvegarder la position actuelle de ButtonEditer
            SaveSetting("DataWh", "ButtonEditer", "left", ButtonEditer.Left)
            SaveSetting("DataWh", "ButtonEditer", "top", ButtonEditer.Top)
        End If
    End Sub
    ''' <summary>
    ''' Besides starting a move, this keeps the current Checked value and the distance of the box's
    ''' top-left corner from the form's origin. MouseUp uses them to tell a drag from a plain click.
    ''' </summary>
    Private Sub CheckBoxPossession_MouseDown(sender As Object, e As MouseEventArgs) Handles CheckBoxPossession.MouseDown
        If Not AUTORISER_DRAG Then Return
        If e.Button = Windows.Forms.MouseButtons.Left Then
            offsetX = e.X
            offsetY = e.Y
            Me.Cursor = Cursors.SizeAll
            isDragging = True
            ' Déterminez l'état actuel de la CheckBox
            initialCheckedState = CheckBoxPossession.Checked
            ' Déterminez la position initiale de la CheckBox
            initialPosition = Math.Sqrt(CheckBoxPossession.Left ^ 2 + CheckBoxPossession.Top ^ 2)

        End If
    End Sub

    Private Sub CheckBoxPossession_MouseMove(sender As Object, e As MouseEventArgs) Handles CheckBoxPossession.MouseMove
        If isDragging Then
            ' The box is raised on every move so it stays visible above any control it passes
            ' over.
            CheckBoxPossession.BringToFront()
            CheckBoxPossession.Left = e.X + CheckBoxPossession.Left - offsetX
            CheckBoxPossession.Top = e.Y + CheckBoxPossession.Top - offsetY
        End If
    End Sub

    ''' <summary>
    ''' Saves the new place first, then compares positions to decide whether the press was a drag.
    ''' </summary>
    Private Sub CheckBoxPossession_MouseUp(sender As Object, e As MouseEventArgs) Handles CheckBoxPossession.MouseUp
        If isDragging Then
            isDragging = False
            Me.Cursor = Cursors.Default
            SaveSetting("DataWh", "CheckBoxPossession", "left", CheckBoxPossession.Left)
            SaveSetting("DataWh", "CheckBoxPossession", "top", CheckBoxPossession.Top)

            ' Vérifiez si la position a changé
            Dim NewPosition As Integer = Math.Sqrt(CheckBoxPossession.Left ^ 2 + CheckBoxPossession.Top ^ 2)

            ' Si la position a changé, annulez le changement de l'état de la CheckBox
            If initialPosition <> NewPosition Then
                ' When the distance from the origin has changed, the press was a drag. The Checked
                ' value captured at MouseDown is put back, so moving the box does not toggle it.
                ' For example, a move from (30,40) to (60,80) takes the distance from 50 to 100.
                CheckBoxPossession.Checked = initialCheckedState
            End If
        End If
    End Sub
    ''' <summary>
    ''' Uses the same drag-only cycle as CheckBoxPossession and shares initialCheckedState and
    ''' initialPosition with it. Each press overwrites both values, so only the box pressed last is
    ''' tracked.
    ''' </summary>
    Private Sub CheckBoxPercee_MouseDown(sender As Object, e As MouseEventArgs) Handles CheckBoxPercee.MouseDown
        If Not AUTORISER_DRAG Then Return
        If e.Button = Windows.Forms.MouseButtons.Left Then
            isDragging = True
            offsetX = e.X
            offsetY = e.Y
            Me.Cursor = Cursors.SizeAll
            ' Déterminez l'état actuel de la CheckBox
            initialCheckedState = CheckBoxPercee.Checked
            ' Déterminez la position initiale de la CheckBox
            initialPosition = Math.Sqrt(CheckBoxPercee.Left ^ 2 + CheckBoxPercee.Top ^ 2)
        End If
    End Sub

    Private Sub CheckBoxPercee_MouseMove(sender As Object, e As MouseEventArgs) Handles CheckBoxPercee.MouseMove
        If isDragging Then
            CheckBoxPercee.BringToFront()
            CheckBoxPercee.Left = e.X + CheckBoxPercee.Left - offsetX
            CheckBoxPercee.Top = e.Y + CheckBoxPercee.Top - offsetY
        End If
    End Sub

    Private Sub CheckBoxPercee_MouseUp(sender As Object, e As MouseEventArgs) Handles CheckBoxPercee.MouseUp
        If isDragging Then
            isDragging = False
            Me.Cursor = Cursors.Default
            SaveSetting("DataWh", "CheckBoxPercee", "left", CheckBoxPercee.Left)
            SaveSetting("DataWh", "CheckBoxPercee", "top", CheckBoxPercee.Top)

            ' Vérifiez si la position a changé
            Dim NewPosition As Integer = Math.Sqrt(CheckBoxPercee.Left ^ 2 + CheckBoxPercee.Top ^ 2)

            ' Si la position a changé, annulez le changement de l'état de la CheckBox
            If initialPosition <> NewPosition Then
                ' Restores CheckBoxPercee's own state from the shared values, which this box's
                ' MouseDown set at the start of the same gesture.
                CheckBoxPercee.Checked = initialCheckedState
            End If
        End If
    End Sub
    Private Sub NotesTextBox_MouseDown(sender As Object, e As MouseEventArgs) Handles NotesTextBox.MouseDown
        If Not AUTORISER_DRAG Then Return
        ' Mono gives a press on the scrollbar in the scrollbar's coordinates: the mouse's place
        ' is read in the box's.
        Dim souris As Point = NotesTextBox.PointToClient(Control.MousePosition)
        If e.Button = MouseButtons.Left Then
            ' The zones are tested in order: the right edge starts a width change, then
            ' IsNearLebas starts a height change, and any other point starts a move. A point that
            ' is near both edges changes the width only.
            If IsNearRightEdge(CType(sender, Control), souris.X) Then
                isResizing = True
                startX = souris.X
                startWidth = NotesTextBox.Width
            ElseIf IsNearLebas(CType(sender, Control), souris.Y) Then
                isResizingV = True
                startY = souris.Y
                startHeight = NotesTextBox.Height
            Else
                isDragging = True
                offsetX = souris.X
                offsetY = souris.Y
                Me.Cursor = Cursors.SizeAll
            End If
        End If
    End Sub

    Private Sub NotesTextBox_MouseMove(sender As Object, e As MouseEventArgs) Handles NotesTextBox.MouseMove
        If Not AUTORISER_DRAG Then Return
        ' The pointer is read again in the box's coordinates on every move, the same way the
        ' anchors were taken at press, so the arithmetic matches that of the other fields.
        Dim souris As Point = NotesTextBox.PointToClient(Control.MousePosition)
        With NotesTextBox
            If isResizing Then
                Dim newWidth As Integer = startWidth + (souris.X - startX)
                ' Widths of 30 or less are skipped, and the last accepted width stays.
                If newWidth > 30 Then ' Définissez une largeur minimale
                    .Width = newWidth
                End If
            ElseIf isResizingV Then
                ' Height follows the pointer the way width does: startHeight 80, startY 75 and
                ' souris.Y 100 give 105. Any positive height is accepted.
                Dim newHeight As Integer = startHeight + (souris.Y - startY)
                If newHeight > 0 Then ' Définissez une hauteur minimale
                    .Height = newHeight
                End If
            ElseIf isDragging Then
                ' The label is raised first and then the box, so the box ends up on top of its
                ' label while both shift by the same amount.
                NotesLabel.BringToFront()
                NotesTextBox.BringToFront()
                NotesTextBox.Left = souris.X + NotesTextBox.Left - offsetX
                NotesTextBox.Top = souris.Y + NotesTextBox.Top - offsetY
                NotesLabel.Left = souris.X + NotesLabel.Left - offsetX
                NotesLabel.Top = souris.Y + NotesLabel.Top - offsetY
            Else
                ' When no gesture is running, the cursor hint uses the same zone order as
                ' MouseDown, so the arrow shown matches the gesture a press would start.
                If IsNearRightEdge(CType(sender, Control), souris.X) Then
                    .Cursor = Cursors.SizeWE
                ElseIf IsNearLebas(CType(sender, Control), souris.Y) Then
                    .Cursor = Cursors.SizeNS
                Else
                    .Cursor = Cursors.SizeAll
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Each flag is checked on its own, so a release saves whichever gesture its press started. The
    ''' "height" key is written only for this box.
    ''' </summary>
    Private Sub NotesTextBox_MouseUp(sender As Object, e As MouseEventArgs) Handles NotesTextBox.MouseUp
        If isDragging Then
            Me.Cursor = Cursors.Default
            SaveSetting("DataWh", "NotesTextBox", "left", NotesTextBox.Left)
            SaveSetting("DataWh", "NotesTextBox", "top", NotesTextBox.Top)
            SaveSetting("DataWh", "NotesLabel", "left", NotesLabel.Left)
            SaveSetting("DataWh", "NotesLabel", "top", NotesLabel.Top)
            isDragging = False
        End If
        If isResizing Then
            isResizing = False
            SaveSetting("DataWh", "NotesTextBox", "width", NotesTextBox.Width)
        End If
        If isResizingV Then
            isResizingV = False
            SaveSetting("DataWh", "NotesTextBox", "height", NotesTextBox.Height)
        End If
    End Sub
    Private Sub TxtBoxDateAcq_MouseDown(sender As Object, e As MouseEventArgs) Handles TxtBoxDateAcq.MouseDown
        If Not AUTORISER_DRAG Then Return
        If e.Button = MouseButtons.Left Then
            ' A press on the right edge starts a width change; anything else starts a move of the
            ' date box, Label13 and DateTimePicker1 together.
            If IsNearRightEdge(CType(sender, Control), e.X) Then
                isResizing = True
                startX = e.X
                startWidth = TxtBoxDateAcq.Width
            Else
                isDragging = True
                offsetX = e.X
                offsetY = e.Y
                Me.Cursor = Cursors.SizeAll
            End If
        End If
    End Sub

    Private Sub TxtBoxDateAcq_MouseMove(sender As Object, e As MouseEventArgs) Handles TxtBoxDateAcq.MouseMove
        If Not AUTORISER_DRAG Then Return
        If isResizing Then
            With TxtBoxDateAcq
                Dim newWidth As Integer = startWidth + (e.X - startX)
                ' distance is the gap between the box's right edge and DateTimePicker1, measured
                ' before the width changes, so the picker keeps that gap. For example, Left 50,
                ' Width 100 and picker Left 160 give 10; a new width of 120 moves the picker to
                ' 180.
                Dim distance As Integer = DateTimePicker1.Left - (TxtBoxDateAcq.Left + TxtBoxDateAcq.Width)
                ' Widths of 10 or less are skipped, and then the picker is left where it was too.
                If newWidth > 10 Then ' Définissez une largeur minimale
                    .Width = newWidth
                    DateTimePicker1.Left = TxtBoxDateAcq.Left + TxtBoxDateAcq.Width + distance
                End If
            End With
        ElseIf isDragging Then
            ' Label13, the picker and then the box are raised, so the box ends up on top, and all
            ' three take the same shift.
            Label13.BringToFront()
            DateTimePicker1.BringToFront()
            TxtBoxDateAcq.BringToFront()
            TxtBoxDateAcq.Left = e.X + TxtBoxDateAcq.Left - offsetX
            TxtBoxDateAcq.Top = e.Y + TxtBoxDateAcq.Top - offsetY
            Label13.Left = e.X + Label13.Left - offsetX
            Label13.Top = e.Y + Label13.Top - offsetY
            DateTimePicker1.Left = e.X + DateTimePicker1.Left - offsetX
            DateTimePicker1.Top = e.Y + DateTimePicker1.Top - offsetY
        Else
            If IsNearRightEdge(CType(sender, Control), e.X) Then
                TxtBoxDateAcq.Cursor = Cursors.SizeWE
            Else
                TxtBoxDateAcq.Cursor = Cursors.SizeAll
            End If
        End If
    End Sub


    Private Sub TxtBoxDateAcq_MouseUp(sender As Object, e As MouseEventArgs) Handles TxtBoxDateAcq.MouseUp
        If isDragging Then
            isDragging = False
            Me.Cursor = Cursors.Default
            SaveSetting("DataWh", "TxtBoxDateAcq", "left", TxtBoxDateAcq.Left)
            SaveSetting("DataWh", "TxtBoxDateAcq", "top", TxtBoxDateAcq.Top)
            SaveSetting("DataWh", "Label13", "left", Label13.Left)
            SaveSetting("DataWh", "Label13", "top", Label13.Top)
            SaveSetting("DataWh", "DateTimePicker1", "left", DateTimePicker1.Left)
            SaveSetting("DataWh", "DateTimePicker1", "top", DateTimePicker1.Top)
        End If
        If isResizing Then
            isResizing = False
            SaveSetting("DataWh", "TxtBoxDateAcq", "width", TxtBoxDateAcq.Width)
            ' The picker's Left is saved too, because the width change pushed it sideways.
            SaveSetting("DataWh", "DateTimePicker1", "left", DateTimePicker1.Left)
        End If
    End Sub
    Private Sub ComboBoxCategorie_MouseDown(sender As Object, e As MouseEventArgs) Handles ComboBoxCategorie.MouseDown
        If Not AUTORISER_DRAG Then Return
        If e.Button = MouseButtons.Left Then
            If IsNearRightEdge(CType(sender, Control), e.X) Then
                isResizing = True
                startX = e.X
                startWidth = ComboBoxCategorie.Width
                ' Unlike the text boxes, the form cursor is switched at press, to the horizontal
                ' arrow for a resize. FinDragging_FinResizing_statut puts it back.
                Me.Cursor = Cursors.SizeWE
            Else
                isDragging = True
                offsetX = e.X
                offsetY = e.Y
                Me.Cursor = Cursors.SizeAll
            End If
        End If
    End Sub

    Private Sub ComboBoxCategorie_MouseMove(sender As Object, e As MouseEventArgs) Handles ComboBoxCategorie.MouseMove
        If Not AUTORISER_DRAG Then Return
        With ComboBoxCategorie
            If isResizing Then
                Dim newWidth As Integer = startWidth + (e.X - startX)
                ' Button9 keeps its gap to the combo's right edge, with the same gap arithmetic as
                ' the date box. Widths of 50 or less are skipped.
                Dim distance As Integer = Button9.Left - (.Left + .Width)
                If newWidth > 50 Then ' Définissez une largeur minimale
                    .Width = newWidth
                    Button9.Left = .Left + .Width + distance
                End If
            ElseIf isDragging Then
                Label12.BringToFront()
                Button9.BringToFront()
                .BringToFront()
                ' The combo, Label12 and Button9 take the same shift, so the group keeps its
                ' layout while it moves.
                .Left = e.X + .Left - offsetX
                .Top = e.Y + .Top - offsetY
                Label12.Left = e.X + Label12.Left - offsetX
                Label12.Top = e.Y + Label12.Top - offsetY
                Button9.Left = e.X + Button9.Left - offsetX
                Button9.Top = e.Y + Button9.Top - offsetY
            Else
                If IsNearRightEdge(CType(sender, Control), e.X) Then
                    .Cursor = Cursors.SizeWE
                Else
                    .Cursor = Cursors.SizeAll
                End If
            End If
        End With
    End Sub
    Private Sub ComboBoxCategorie_MouseUp(sender As Object, e As MouseEventArgs) Handles ComboBoxCategorie.MouseUp
        ' MouseUp and MouseLeave both end the gesture through the same routine. Whichever comes
        ' first saves and clears the flags, and the other then finds nothing to do.
        FinDragging_FinResizing_statut()
    End Sub
    Private Sub ComboBoxCategorie_MouseLeave(sender As Object, e As EventArgs) Handles ComboBoxCategorie.MouseLeave
        FinDragging_FinResizing_statut()
    End Sub
    ''' <summary>
    ''' Closes a gesture on ComboBoxCategorie. After a move it saves the places of the combo,
    ''' Label12 and Button9. After a resize it saves the width and Button9's shifted Left. With no
    ''' gesture running, it does nothing.
    ''' </summary>
    Private Sub FinDragging_FinResizing_statut()
        If isDragging Then
            isDragging = False
            Me.Cursor = Cursors.Default
            SaveSetting("DataWh", "ComboBoxCategorie", "left", ComboBoxCategorie.Left)
            SaveSetting("DataWh", "ComboBoxCategorie", "top", ComboBoxCategorie.Top)
            SaveSetting("DataWh", "Label12", "left", Label12.Left)
            SaveSetting("DataWh", "Label12", "top", Label12.Top)
            SaveSetting("DataWh", "Button9", "left", Button9.Left)
            SaveSetting("DataWh", "Button9", "top", Button9.Top)
        End If
        If isResizing Then
            isResizing = False
            Me.Cursor = Cursors.Default
            SaveSetting("DataWh", "ComboBoxCategorie", "width", ComboBoxCategorie.Width)
            SaveSetting("DataWh", "Button9", "left", Button9.Left)
        End If
    End Sub

    Private Sub MatièreComboBox_MouseDown(sender As Object, e As MouseEventArgs) Handles MatièreComboBox.MouseDown
        If Not AUTORISER_DRAG Then Return
        If e.Button = MouseButtons.Left Then
            ' The same press logic as ComboBoxCategorie applies, with MatièreLabel and Button12 as
            ' the companions.
            If IsNearRightEdge(CType(sender, Control), e.X) Then
                isResizing = True
                startX = e.X
                startWidth = MatièreComboBox.Width
                Me.Cursor = Cursors.SizeWE
            Else
                isDragging = True
                offsetX = e.X
                offsetY = e.Y
                Me.Cursor = Cursors.SizeAll
            End If
        End If
    End Sub

    Private Sub MatièreComboBox_MouseMove(sender As Object, e As MouseEventArgs) Handles MatièreComboBox.MouseMove
        If Not AUTORISER_DRAG Then Return
        If isResizing Then
            With MatièreComboBox
                Dim newWidth As Integer = startWidth + (e.X - startX)
                ' The gap to Button12 is measured before the width changes and kept afterwards.
                ' Widths of 50 or less are skipped.
                Dim distance As Integer = Button12.Left - (.Left + .Width)
                If newWidth > 50 Then ' Définissez une largeur minimale
                    .Width = newWidth
                    Button12.Left = .Left + .Width + distance
                End If
            End With
        ElseIf isDragging Then
            MatièreLabel.BringToFront()
            Button12.BringToFront()
            MatièreComboBox.BringToFront()
            ' The combo, MatièreLabel and Button12 move together by the mouse's offset from the
            ' press point.
            MatièreComboBox.Left = e.X + MatièreComboBox.Left - offsetX
            MatièreComboBox.Top = e.Y + MatièreComboBox.Top - offsetY
            MatièreLabel.Left = e.X + MatièreLabel.Left - offsetX
            MatièreLabel.Top = e.Y + MatièreLabel.Top - offsetY
            Button12.Left = e.X + Button12.Left - offsetX
            Button12.Top = e.Y + Button12.Top - offsetY
        Else
            ' With no gesture running, only the hover cursor is updated.
            If IsNearRightEdge(CType(sender, Control), e.X) Then
                MatièreComboBox.Cursor = Cursors.SizeWE
            Else
                MatièreComboBox.Cursor = Cursors.SizeAll
            End If
        End If
    End Sub

    Private Sub MatièreComboBox_MouseUp(sender As Object, e As MouseEventArgs) Handles MatièreComboBox.MouseUp
        ' A release ends the gesture; FinDragging_FinResizing_Theme also runs on MouseLeave.
        FinDragging_FinResizing_Theme()
    End Sub

    Private Sub MatièreComboBox_MouseLeave(sender As Object, e As EventArgs) Handles MatièreComboBox.MouseLeave
        FinDragging_FinResizing_Theme()
    End Sub

    ''' <summary>
    ''' Closes a gesture on MatièreComboBox. After a move it saves the three controls' places. After
    ''' a resize it saves the width and Button12's new Left, which the resize shifted.
    ''' </summary>
    Private Sub FinDragging_FinResizing_Theme()
        If isDragging Then
            isDragging = False
            Me.Cursor = Cursors.Default
            SaveSetting("DataWh", "MatièreComboBox", "left", MatièreComboBox.Left)
            SaveSetting("DataWh", "MatièreComboBox", "top", MatièreComboBox.Top)
            SaveSetting("DataWh", "MatièreLabel", "left", MatièreLabel.Left)
            SaveSetting("DataWh", "MatièreLabel", "top", MatièreLabel.Top)
            SaveSetting("DataWh", "Button12", "left", Button12.Left)
            SaveSetting("DataWh", "Button12", "top", Button12.Top)
        End If
        If isResizing Then
            isResizing = False
            Me.Cursor = Cursors.Default
            SaveSetting("DataWh", "MatièreComboBox", "width", MatièreComboBox.Width)
            SaveSetting("DataWh", "Button12", "left", Button12.Left)
        End If
    End Sub
    Private Sub PaysComboBox_MouseDown(sender As Object, e As MouseEventArgs) Handles PaysComboBox.MouseDown
        If Not AUTORISER_DRAG Then Return
        If e.Button = MouseButtons.Left Then
            ' The same press logic as the other combo boxes applies, with PaysLabel and Button6 as
            ' the companions.
            If IsNearRightEdge(CType(sender, Control), e.X) Then
                isResizing = True
                startX = e.X
                startWidth = PaysComboBox.Width
                Me.Cursor = Cursors.SizeWE
            Else
                isDragging = True
                offsetX = e.X
                offsetY = e.Y
                Me.Cursor = Cursors.SizeAll
            End If
        End If
    End Sub

    Private Sub PaysComboBox_MouseMove(sender As Object, e As MouseEventArgs) Handles PaysComboBox.MouseMove
        If Not AUTORISER_DRAG Then Return
        If isResizing Then
            With PaysComboBox
                Dim newWidth As Integer = startWidth + (e.X - startX)
                ' Button6 keeps its gap to the combo's right edge during a resize. Widths of 50 or
                ' less are skipped.
                Dim distance As Integer = Button6.Left - (.Left + .Width)
                If newWidth > 50 Then ' Définissez une largeur minimale
                    .Width = newWidth
                    Button6.Left = .Left + .Width + distance
                End If
            End With
        ElseIf isDragging Then
            PaysLabel.BringToFront()
            Button6.BringToFront()
            PaysComboBox.BringToFront()
            ' The combo, PaysLabel and Button6 take the same shift, so their layout is kept.
            PaysComboBox.Left = e.X + PaysComboBox.Left - offsetX
            PaysComboBox.Top = e.Y + PaysComboBox.Top - offsetY
            PaysLabel.Left = e.X + PaysLabel.Left - offsetX
            PaysLabel.Top = e.Y + PaysLabel.Top - offsetY
            Button6.Left = e.X + Button6.Left - offsetX
            Button6.Top = e.Y + Button6.Top - offsetY
        Else
            If IsNearRightEdge(CType(sender, Control), e.X) Then
                PaysComboBox.Cursor = Cursors.SizeWE
            Else
                PaysComboBox.Cursor = Cursors.SizeAll
            End If
        End If
    End Sub

    Private Sub PaysComboBox_MouseUp(sender As Object, e As MouseEventArgs) Handles PaysComboBox.MouseUp
        ' Ends the gesture on release; leaving the combo ends it the same way.
        FinDragging_FinResizing_pays()
    End Sub

    Private Sub PaysComboBox_MouseLeave(sender As Object, e As EventArgs) Handles PaysComboBox.MouseLeave
        FinDragging_FinResizing_pays()
    End Sub

    ''' <summary>
    ''' Closes a gesture on PaysComboBox. After a move it saves the places of the combo, PaysLabel
    ''' and Button6. After a resize it saves the width and Button6's Left. The form cursor is reset
    ''' in both cases.
    ''' </summary>
    Private Sub FinDragging_FinResizing_pays()
        If isDragging Then
            isDragging = False
            Me.Cursor = Cursors.Default
            SaveSetting("DataWh", "PaysComboBox", "left", PaysComboBox.Left)
            SaveSetting("DataWh", "PaysComboBox", "top", PaysComboBox.Top)
            SaveSetting("DataWh", "PaysLabel", "left", PaysLabel.Left)
            SaveSetting("DataWh", "PaysLabel", "top", PaysLabel.Top)
            SaveSetting("DataWh", "Button6", "left", Button6.Left)
            SaveSetting("DataWh", "Button6", "top", Button6.Top)
        End If
        If isResizing Then
            isResizing = False
            Me.Cursor = Cursors.Default
            SaveSetting("DataWh", "PaysComboBox", "width", PaysComboBox.Width)
            SaveSetting("DataWh", "Button6", "left", Button6.Left)
        End If
    End Sub
#End Region

End Class
