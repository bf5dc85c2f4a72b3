' Lets the user move and widen input controls on the form with the left mouse button, and stores
' their new geometry with SaveSetting under the application name "DataWh", one section per
' control. On each control, MouseDown starts a resize when IsNearRightEdge accepts the press point
' and a drag otherwise. MouseMove applies the change while a shared flag is set, and otherwise
' only swaps the control's hover cursor. MouseUp, and also MouseLeave for the combo boxes, clears
' the flag and writes the values. Companion labels and buttons move with their control by the same
' offset, and the button beside each combo box follows its width. Nothing starts unless
' AUTORISER_DRAG is True.
Partial Public Class Accueil
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Public switch tested first by every MouseDown and MouseMove handler here. While it is False,
    ''' no gesture starts and hover cursors are not changed. The MouseUp handlers do not test it and
    ''' act only if a flag is already set.
    ''' </summary>
    Public AUTORISER_DRAG As Boolean
    ''' <summary>
    ''' True from a left press away from the right edge until the gesture ends. Like isResizing, it
    ''' is one field shared by every control in this class, so one gesture is tracked at a time and
    ''' a flag set on one control is seen by the handlers of all the others.
    ''' </summary>
    Private isDragging As Boolean
    ''' <summary>
    ''' Pointer position inside the control at the press, in the control's own coordinates. The drag
    ''' keeps that grabbed point under the pointer.
    ''' </summary>
    Private offsetX As Integer
    Private offsetY As Integer
    ''' <summary>
    ''' True from a left press near the right edge until the gesture ends. While it is set,
    ''' MouseMove changes only width, never position.
    ''' </summary>
    Private isResizing As Boolean
    ''' <summary>
    ''' Pointer X inside the control at the press. Together with startWidth it yields the new width:
    ''' startWidth plus how far the pointer has moved since the press.
    ''' </summary>
    Private startX As Integer
    Private startWidth As Integer

    ''' <summary>
    ''' Left press on CouleurComboBox. A press near the right edge starts a resize; anywhere else
    ''' starts a drag that carries EpoqueLabel and Button11. Other mouse buttons are ignored.
    ''' </summary>
    Private Sub CouleurComboBox_MouseDown(sender As Object, e As MouseEventArgs) Handles CouleurComboBox.MouseDown
        If Not AUTORISER_DRAG Then Exit Sub
        If e.Button = Windows.Forms.MouseButtons.Left Then
            If IsNearRightEdge(sender, e.X) Then
                ' Commencer le redimensionnement
                isResizing = True
                startX = e.X
                ' The width is captured once here so that MouseMove works from the starting size,
                ' not from the width it set on the previous move.
                startWidth = CouleurComboBox.Width
                Me.Cursor = System.Windows.Forms.Cursors.SizeWE
            Else
                ' Commencer le déplacement
                isDragging = True
                offsetX = e.X
                offsetY = e.Y
                Me.Cursor = System.Windows.Forms.Cursors.SizeAll
            End If
        End If
    End Sub

    ''' <summary>
    ''' Applies the gesture begun in MouseDown on each pointer move. With no gesture active, it only
    ''' sets the control's own cursor to show what a press at that spot would start.
    ''' </summary>
    Private Sub CouleurComboBox_MouseMove(sender As Object, e As MouseEventArgs) Handles CouleurComboBox.MouseMove
        If Not AUTORISER_DRAG Then Exit Sub
        Dim cb = CouleurComboBox
        If isResizing Then
            ' e.X is relative to the combo box, whose left edge stays put during a resize, so the
            ' difference is the total distance dragged. Example: startWidth 120, startX 115 and
            ' e.X 140 give 145.
            Dim newWidth = startWidth + (e.X - startX)
            ' Gap between the box's right edge and Button11, read before the width changes so the
            ' button can be shifted to keep it. Example: Left 100, Width 120 and Button11.Left 225
            ' give a gap of 5; a new width of 145 then puts Button11.Left at 250.
            Dim espace = Button11.Left - (cb.Left + cb.Width)
            ' A width of 50 or less is dropped, not clamped, so the box keeps its last accepted
            ' width and Button11 stays where it was.
            If newWidth > 50 Then
                cb.Width = newWidth
                Button11.Left = cb.Left + cb.Width + espace
            End If
        ElseIf isDragging Then
            ' Raising the label, then the button, then the box on every move keeps the group above
            ' other controls it passes over, with the combo box on top.
            EpoqueLabel.BringToFront()
            Button11.BringToFront()
            CouleurComboBox.BringToFront()
            ' Shifts by e.X minus offsetX. Because e.X is measured from the box's current
            ' position, the grabbed point reads as offsetX again after the move. Example: a press
            ' at offsetX 10 and a pointer reported at 25 move Left by 15. The same spot then reads
            ' 10, and the delta is zero until the pointer moves again.
            CouleurComboBox.Left = e.X + CouleurComboBox.Left - offsetX
            CouleurComboBox.Top = e.Y + CouleurComboBox.Top - offsetY
            ' The label and Button11 get the same delta from the same event values, so the group
            ' keeps its layout. Their own positions never enter the delta.
            EpoqueLabel.Left = e.X + EpoqueLabel.Left - offsetX
            EpoqueLabel.Top = e.Y + EpoqueLabel.Top - offsetY
            Button11.Left = e.X + Button11.Left - offsetX
            Button11.Top = e.Y + Button11.Top - offsetY
        Else
            ' Juste changer le curseur selon la zone
            If IsNearRightEdge(sender, e.X) Then
                ' Hover feedback goes on the control's own Cursor, while an active gesture sets
                ' the form's Cursor.
                cb.Cursor = System.Windows.Forms.Cursors.SizeWE
            Else
                cb.Cursor = System.Windows.Forms.Cursors.SizeAll
            End If
        End If
    End Sub

    ''' <summary>
    ''' Releasing the button ends the gesture and saves the result.
    ''' </summary>
    Private Sub CouleurComboBox_MouseUp(sender As Object, e As MouseEventArgs) Handles CouleurComboBox.MouseUp
        FinDragging_FinResizing_Type_poste()
    End Sub

    ''' <summary>
    ''' Leaving the box also ends the gesture. A drag or resize therefore stops and is saved once
    ''' the pointer is outside the combo box, even if the button is still held.
    ''' </summary>
    Private Sub CouleurComboBox_MouseLeave(sender As Object, e As EventArgs) Handles CouleurComboBox.MouseLeave
        FinDragging_FinResizing_Type_poste()
    End Sub

    ''' <summary>
    ''' Shared end step for CouleurComboBox. Each branch runs only if its flag is set, so when
    ''' MouseUp and MouseLeave both call it, the second call writes nothing.
    ''' </summary>
    Private Sub FinDragging_FinResizing_Type_poste()

        If isDragging Then
            Me.Cursor = System.Windows.Forms.Cursors.Default

            ' Sauvegarder la nouvelle position
            SaveSetting("DataWh", "CouleurComboBox", "left", CouleurComboBox.Left)
            SaveSetting("DataWh", "CouleurComboBox", "top", CouleurComboBox.Top)
            SaveSetting("DataWh", "EpoqueLabel", "left", EpoqueLabel.Left)
            SaveSetting("DataWh", "EpoqueLabel", "top", EpoqueLabel.Top)
            SaveSetting("DataWh", "Button11", "left", Button11.Left)
            SaveSetting("DataWh", "Button11", "top", Button11.Top)

            ' The flag is cleared only after the six values are written. The later resize test is
            ' independent, since a single press sets only one of the two flags.
            isDragging = False
        End If

        If isResizing Then
            isResizing = False
            Me.Cursor = System.Windows.Forms.Cursors.Default

            ' Sauvegarder la nouvelle taille
            SaveSetting("DataWh", "CouleurComboBox", "width", CouleurComboBox.Width)
            SaveSetting("DataWh", "Button11", "left", Button11.Left)
        End If
    End Sub

    ''' <summary>
    ''' Same press logic as the combo boxes. The resize branch here does not change the form cursor,
    ''' and a drag carries AnnéeLabel with the text box.
    ''' </summary>
    Private Sub AnnéeTextBox_MouseDown(sender As Object, e As MouseEventArgs) Handles AnnéeTextBox.MouseDown
        If Not AUTORISER_DRAG Then Exit Sub
        If e.Button = Windows.Forms.MouseButtons.Left Then
            If IsNearRightEdge(sender, e.X) Then
                ' Commencer le redimensionnement
                isResizing = True
                ' Resize origin for the text box. MouseMove reads it together with startWidth, the
                ' same pair every control here overwrites on its own press.
                startX = e.X
                startWidth = AnnéeTextBox.Width
            Else
                ' Commencer le déplacement
                isDragging = True
                offsetX = e.X
                offsetY = e.Y
                Me.Cursor = System.Windows.Forms.Cursors.SizeAll
            End If
        End If
    End Sub

    Private Sub AnnéeTextBox_MouseMove(sender As Object, e As MouseEventArgs) Handles AnnéeTextBox.MouseMove
        If Not AUTORISER_DRAG Then Exit Sub
        If isResizing Then
            Dim txt = AnnéeTextBox
            ' Same distance formula as the combo boxes. Text boxes accept any width above 10 and
            ' have no neighbouring button to shift.
            Dim newWidth = startWidth + (e.X - startX)
            If newWidth > 10 Then txt.Width = newWidth
        ElseIf isDragging Then
            ' The label is raised before the text box, so the text box draws above it and above
            ' other controls during the drag.
            AnnéeLabel.BringToFront()
            AnnéeTextBox.BringToFront()
            ' Same delta rule as the combo boxes: the move is e.X minus offsetX, and the label
            ' receives the identical shift.
            AnnéeTextBox.Left = e.X + AnnéeTextBox.Left - offsetX
            AnnéeTextBox.Top = e.Y + AnnéeTextBox.Top - offsetY
            AnnéeLabel.Left = e.X + AnnéeLabel.Left - offsetX
            AnnéeLabel.Top = e.Y + AnnéeLabel.Top - offsetY
        Else
            ' Juste changer le curseur selon la zone
            If IsNearRightEdge(sender, e.X) Then
                AnnéeTextBox.Cursor = System.Windows.Forms.Cursors.SizeWE
            Else
                AnnéeTextBox.Cursor = System.Windows.Forms.Cursors.SizeAll
            End If
        End If
    End Sub

    ''' <summary>
    ''' Text boxes end their gestures only here. No MouseLeave handler stops them, unlike the combo
    ''' boxes.
    ''' </summary>
    Private Sub AnnéeTextBox_MouseUp(sender As Object, e As MouseEventArgs) Handles AnnéeTextBox.MouseUp

        If isDragging Then
            ' The box is raised once more on release, then the flag is cleared before the four
            ' position values are saved.
            AnnéeTextBox.BringToFront()
            isDragging = False
            Me.Cursor = System.Windows.Forms.Cursors.Default

            ' Sections are named after the controls, AnnéeTextBox and AnnéeLabel, each with keys
            ' left and top.
            SaveSetting("DataWh", "AnnéeTextBox", "left", AnnéeTextBox.Left)
            SaveSetting("DataWh", "AnnéeTextBox", "top", AnnéeTextBox.Top)
            SaveSetting("DataWh", "AnnéeLabel", "left", AnnéeLabel.Left)
            SaveSetting("DataWh", "AnnéeLabel", "top", AnnéeLabel.Top)

        End If

        If isResizing Then
            isResizing = False

            ' Only the text box width changes during a resize, so width is the only value saved.
            SaveSetting("DataWh", "AnnéeTextBox", "width", AnnéeTextBox.Width)

        End If
    End Sub

    ''' <summary>
    ''' Same pattern for Valeur_facialeTextBox paired with Valeur_facialeLabel, including the edge
    ''' test that picks resize or drag.
    ''' </summary>
    Private Sub Valeur_facialeTextBox_MouseDown(sender As Object, e As MouseEventArgs) Handles Valeur_facialeTextBox.MouseDown
        If Not AUTORISER_DRAG Then Exit Sub
        If e.Button = Windows.Forms.MouseButtons.Left Then
            If IsNearRightEdge(sender, e.X) Then
                ' Commencer le redimensionnement
                isResizing = True
                startX = e.X
                startWidth = Valeur_facialeTextBox.Width
            Else
                ' Commencer le déplacement
                isDragging = True
                offsetX = e.X
                offsetY = e.Y
                Me.Cursor = System.Windows.Forms.Cursors.SizeAll
            End If
        End If
    End Sub

    Private Sub Valeur_facialeTextBox_MouseMove(sender As Object, e As MouseEventArgs) Handles Valeur_facialeTextBox.MouseMove
        If Not AUTORISER_DRAG Then Exit Sub
        If isResizing Then
            Dim txt = Valeur_facialeTextBox
            ' The width grows or shrinks by the pointer's travel since the press. Values of 10 or
            ' less leave the width unchanged.
            Dim newWidth = startWidth + (e.X - startX)
            If newWidth > 10 Then txt.Width = newWidth
        ElseIf isDragging Then
            ' Label first, text box second, so the text box ends up on top of the pair.
            Valeur_facialeLabel.BringToFront()
            Valeur_facialeTextBox.BringToFront()
            Valeur_facialeTextBox.Left = e.X + Valeur_facialeTextBox.Left - offsetX
            Valeur_facialeTextBox.Top = e.Y + Valeur_facialeTextBox.Top - offsetY
            Valeur_facialeLabel.Left = e.X + Valeur_facialeLabel.Left - offsetX
            Valeur_facialeLabel.Top = e.Y + Valeur_facialeLabel.Top - offsetY
        Else
            ' Juste changer le curseur selon la zone
            If IsNearRightEdge(sender, e.X) Then
                ' Cursor feedback only. No flag is touched, so hovering never starts a gesture.
                Valeur_facialeTextBox.Cursor = System.Windows.Forms.Cursors.SizeWE
            Else
                Valeur_facialeTextBox.Cursor = System.Windows.Forms.Cursors.SizeAll
            End If
        End If
    End Sub

    ''' <summary>
    ''' Ends the gesture on release. The sections saved are Valeur_facialeTextBox and
    ''' Valeur_facialeLabel.
    ''' </summary>
    Private Sub Valeur_facialeTextBox_MouseUp(sender As Object, e As MouseEventArgs) Handles Valeur_facialeTextBox.MouseUp

        If isDragging Then
            Valeur_facialeTextBox.BringToFront()
            isDragging = False
            Me.Cursor = System.Windows.Forms.Cursors.Default

            SaveSetting("DataWh", "Valeur_facialeTextBox", "left", Valeur_facialeTextBox.Left)
            SaveSetting("DataWh", "Valeur_facialeTextBox", "top", Valeur_facialeTextBox.Top)
            SaveSetting("DataWh", "Valeur_facialeLabel", "left", Valeur_facialeLabel.Left)
            SaveSetting("DataWh", "Valeur_facialeLabel", "top", Valeur_facialeLabel.Top)

        End If

        If isResizing Then
            isResizing = False

            ' The saved key is width, in the text box's own section.
            SaveSetting("DataWh", "Valeur_facialeTextBox", "width", Valeur_facialeTextBox.Width)

        End If
    End Sub

    ''' <summary>
    ''' txtboxPoid is paired with Label8. Its geometry is saved under sections named after those two
    ''' controls.
    ''' </summary>
    Private Sub txtboxPoid_MouseDown(sender As Object, e As MouseEventArgs) Handles txtboxPoid.MouseDown
        If Not AUTORISER_DRAG Then Exit Sub
        If e.Button = Windows.Forms.MouseButtons.Left Then
            If IsNearRightEdge(sender, e.X) Then
                ' Commencer le redimensionnement
                isResizing = True
                startX = e.X
                ' Starting width for the resize, used as the base in txtboxPoid_MouseMove.
                startWidth = txtboxPoid.Width
            Else
                ' Commencer le déplacement
                isDragging = True
                offsetX = e.X
                offsetY = e.Y
                Me.Cursor = System.Windows.Forms.Cursors.SizeAll
            End If
        End If
    End Sub

    Private Sub txtboxPoid_MouseMove(sender As Object, e As MouseEventArgs) Handles txtboxPoid.MouseMove
        If Not AUTORISER_DRAG Then Exit Sub
        If isResizing Then
            Dim txt = txtboxPoid
            Dim newWidth = startWidth + (e.X - startX)
            ' Example: startWidth 80, startX 75 and e.X 60 give 65, which is accepted because it
            ' is above 10.
            If newWidth > 10 Then txt.Width = newWidth
        ElseIf isDragging Then
            Label8.BringToFront()
            txtboxPoid.BringToFront()
            ' Label8 follows through the same e.X minus offsetX shift, keeping its place beside
            ' the text box.
            txtboxPoid.Left = e.X + txtboxPoid.Left - offsetX
            txtboxPoid.Top = e.Y + txtboxPoid.Top - offsetY
            Label8.Left = e.X + Label8.Left - offsetX
            Label8.Top = e.Y + Label8.Top - offsetY
        Else
            ' Juste changer le curseur selon la zone
            If IsNearRightEdge(sender, e.X) Then
                txtboxPoid.Cursor = System.Windows.Forms.Cursors.SizeWE
            Else
                txtboxPoid.Cursor = System.Windows.Forms.Cursors.SizeAll
            End If
        End If
    End Sub

    ''' <summary>
    ''' Release handler for txtboxPoid. It saves the position of both controls after a drag, or the
    ''' width after a resize.
    ''' </summary>
    Private Sub txtboxPoid_MouseUp(sender As Object, e As MouseEventArgs) Handles txtboxPoid.MouseUp

        If isDragging Then
            txtboxPoid.BringToFront()
            isDragging = False
            Me.Cursor = System.Windows.Forms.Cursors.Default

            SaveSetting("DataWh", "txtboxPoid", "left", txtboxPoid.Left)
            SaveSetting("DataWh", "txtboxPoid", "top", txtboxPoid.Top)
            SaveSetting("DataWh", "Label8", "left", Label8.Left)
            SaveSetting("DataWh", "Label8", "top", Label8.Top)

        End If

        If isResizing Then
            isResizing = False

            SaveSetting("DataWh", "txtboxPoid", "width", txtboxPoid.Width)

        End If
    End Sub

    ''' <summary>
    ''' ComboSerie is grouped with Label18 and Button4. Button4 follows its width the way Button11
    ''' follows the colour combo box.
    ''' </summary>
    Private Sub ComboSerie_MouseDown(sender As Object, e As MouseEventArgs) Handles ComboSerie.MouseDown
        If Not AUTORISER_DRAG Then Exit Sub
        If e.Button = Windows.Forms.MouseButtons.Left Then
            If IsNearRightEdge(sender, e.X) Then
                ' Commencer le redimensionnement
                isResizing = True
                startX = e.X
                startWidth = ComboSerie.Width
                ' Unlike the text boxes, the combo boxes also switch the form cursor to the
                ' horizontal-resize shape for the whole resize.
                Me.Cursor = System.Windows.Forms.Cursors.SizeWE
            Else
                ' Commencer le déplacement
                isDragging = True
                offsetX = e.X
                offsetY = e.Y
                Me.Cursor = System.Windows.Forms.Cursors.SizeAll
            End If
        End If
    End Sub

    Private Sub ComboSerie_MouseMove(sender As Object, e As MouseEventArgs) Handles ComboSerie.MouseMove
        If Not AUTORISER_DRAG Then Exit Sub
        If isResizing Then
            Dim cb = ComboSerie
            Dim newWidth = startWidth + (e.X - startX)
            ' The gap is read from the current geometry before the width is set, so its value
            ' stays the same from move to move and Button4 keeps the same spacing throughout.
            Dim espace = Button4.Left - (cb.Left + cb.Width)
            ' Widths of 50 or less are ignored for combo boxes, against 10 for the text boxes.
            If newWidth > 50 Then
                cb.Width = newWidth
                Button4.Left = cb.Left + cb.Width + espace
            End If
        ElseIf isDragging Then
            Label18.BringToFront()
            Button4.BringToFront()
            ComboSerie.BringToFront()
            ' Shift by e.X minus offsetX. Label18 and Button4 receive the same delta a few lines
            ' below.
            ComboSerie.Left = e.X + ComboSerie.Left - offsetX
            ComboSerie.Top = e.Y + ComboSerie.Top - offsetY
            Label18.Left = e.X + Label18.Left - offsetX
            Label18.Top = e.Y + Label18.Top - offsetY
            Button4.Left = e.X + Button4.Left - offsetX
            Button4.Top = e.Y + Button4.Top - offsetY
        Else
            ' Juste changer le curseur selon la zone
            If IsNearRightEdge(sender, e.X) Then
                ComboSerie.Cursor = System.Windows.Forms.Cursors.SizeWE
            Else
                ComboSerie.Cursor = System.Windows.Forms.Cursors.SizeAll
            End If
        End If
    End Sub

    ''' <summary>
    ''' Ends the ComboSerie gesture through FinDragging_FinResizing_serie.
    ''' </summary>
    Private Sub ComboSerie_MouseUp(sender As Object, e As MouseEventArgs) Handles ComboSerie.MouseUp
        FinDragging_FinResizing_serie()
    End Sub

    ''' <summary>
    ''' Leaving the box also ends the gesture and saves, as with the colour combo box.
    ''' </summary>
    Private Sub ComboSerie_MouseLeave(sender As Object, e As EventArgs) Handles ComboSerie.MouseLeave
        FinDragging_FinResizing_serie()
    End Sub
    ''' <summary>
    ''' Unlike FinDragging_FinResizing_Type_poste, this routine clears each flag before saving.
    ''' Nothing in between reads the flags, so the order has no effect.
    ''' </summary>
    Private Sub FinDragging_FinResizing_serie()
        If isDragging Then
            isDragging = False
            Me.Cursor = System.Windows.Forms.Cursors.Default

            ' Sauvegarder la nouvelle position
            SaveSetting("DataWh", "ComboSerie", "left", ComboSerie.Left)
            SaveSetting("DataWh", "ComboSerie", "top", ComboSerie.Top)
            SaveSetting("DataWh", "Label18", "left", Label18.Left)
            SaveSetting("DataWh", "Label18", "top", Label18.Top)
            SaveSetting("DataWh", "Button4", "left", Button4.Left)
            SaveSetting("DataWh", "Button4", "top", Button4.Top)

        End If

        If isResizing Then
            isResizing = False
            Me.Cursor = System.Windows.Forms.Cursors.Default

            ' Sauvegarder la nouvelle taille
            SaveSetting("DataWh", "ComboSerie", "width", ComboSerie.Width)
            ' Button4.Left is stored because the resize shifted it to keep the gap.
            SaveSetting("DataWh", "Button4", "left", Button4.Left)
        End If
    End Sub

    ''' <summary>
    ''' DevisesComboBox is grouped with DevisesLabel and Button2. Its end step is
    ''' FinDragging_FinResizing_mode_impression.
    ''' </summary>
    Private Sub DevisesComboBox_MouseDown(sender As Object, e As MouseEventArgs) Handles DevisesComboBox.MouseDown
        If Not AUTORISER_DRAG Then Exit Sub
        If e.Button = Windows.Forms.MouseButtons.Left Then
            If IsNearRightEdge(sender, e.X) Then
                ' Commencer le redimensionnement
                isResizing = True
                startX = e.X
                startWidth = DevisesComboBox.Width
                Me.Cursor = System.Windows.Forms.Cursors.SizeWE
            Else
                ' Commencer le déplacement
                isDragging = True
                offsetX = e.X
                offsetY = e.Y
                Me.Cursor = System.Windows.Forms.Cursors.SizeAll
            End If
        End If
    End Sub

    Private Sub DevisesComboBox_MouseMove(sender As Object, e As MouseEventArgs) Handles DevisesComboBox.MouseMove
        If Not AUTORISER_DRAG Then Exit Sub
        If isResizing Then
            Dim cb = DevisesComboBox
            Dim newWidth = startWidth + (e.X - startX)
            ' Gap to Button2, restored after each accepted width change. Example: a gap of 8 stays
            ' 8 whatever width above 50 is set.
            Dim espace = Button2.Left - (cb.Left + cb.Width)
            If newWidth > 50 Then
                cb.Width = newWidth
                Button2.Left = cb.Left + cb.Width + espace
            End If
        ElseIf isDragging Then
            ' Raising the label, then Button2, then the combo box keeps the box uppermost while
            ' the group moves.
            DevisesLabel.BringToFront()
            Button2.BringToFront()
            DevisesComboBox.BringToFront()
            DevisesComboBox.Left = e.X + DevisesComboBox.Left - offsetX
            DevisesComboBox.Top = e.Y + DevisesComboBox.Top - offsetY
            DevisesLabel.Left = e.X + DevisesLabel.Left - offsetX
            DevisesLabel.Top = e.Y + DevisesLabel.Top - offsetY
            Button2.Left = e.X + Button2.Left - offsetX
            Button2.Top = e.Y + Button2.Top - offsetY
        Else
            ' Juste changer le curseur selon la zone
            If IsNearRightEdge(sender, e.X) Then
                DevisesComboBox.Cursor = System.Windows.Forms.Cursors.SizeWE
            Else
                DevisesComboBox.Cursor = System.Windows.Forms.Cursors.SizeAll
            End If
        End If
    End Sub

    Private Sub DevisesComboBox_MouseUp(sender As Object, e As MouseEventArgs) Handles DevisesComboBox.MouseUp
        ' Release ends the gesture and saves the group.
        FinDragging_FinResizing_mode_impression()
    End Sub

    Private Sub DevisesComboBox_MouseLeave(sender As Object, e As EventArgs) Handles DevisesComboBox.MouseLeave
        ' Leaving the box ends the gesture in the same way as a release.
        FinDragging_FinResizing_mode_impression()
    End Sub

    ''' <summary>
    ''' End step for DevisesComboBox. After a drag it saves left and top for the box, DevisesLabel
    ''' and Button2. After a resize it saves the box width and Button2.Left.
    ''' </summary>
    Private Sub FinDragging_FinResizing_mode_impression()

        If isDragging Then
            isDragging = False
            Me.Cursor = System.Windows.Forms.Cursors.Default

            ' Sauvegarder la nouvelle position
            SaveSetting("DataWh", "DevisesComboBox", "left", DevisesComboBox.Left)
            SaveSetting("DataWh", "DevisesComboBox", "top", DevisesComboBox.Top)
            SaveSetting("DataWh", "DevisesLabel", "left", DevisesLabel.Left)
            SaveSetting("DataWh", "DevisesLabel", "top", DevisesLabel.Top)
            SaveSetting("DataWh", "Button2", "left", Button2.Left)
            SaveSetting("DataWh", "Button2", "top", Button2.Top)

        End If

        If isResizing Then
            isResizing = False
            Me.Cursor = System.Windows.Forms.Cursors.Default

            ' Sauvegarder la nouvelle taille
            SaveSetting("DataWh", "DevisesComboBox", "width", DevisesComboBox.Width)
            SaveSetting("DataWh", "Button2", "left", Button2.Left)

        End If
    End Sub


    ''' <summary>
    ''' ComboBoxEtat is grouped with Label15 and Button10. Its end step is
    ''' FinDragging_FinResizing_qualite.
    ''' </summary>
    Private Sub ComboBoxEtat_MouseDown(sender As Object, e As MouseEventArgs) Handles ComboBoxEtat.MouseDown
        If Not AUTORISER_DRAG Then Exit Sub
        If e.Button = Windows.Forms.MouseButtons.Left Then
            If IsNearRightEdge(sender, e.X) Then
                ' Commencer le redimensionnement
                isResizing = True
                startX = e.X
                startWidth = ComboBoxEtat.Width
                Me.Cursor = System.Windows.Forms.Cursors.SizeWE
            Else
                ' Commencer le déplacement
                isDragging = True
                offsetX = e.X
                offsetY = e.Y
                Me.Cursor = System.Windows.Forms.Cursors.SizeAll
            End If
        End If
    End Sub

    Private Sub ComboBoxEtat_MouseMove(sender As Object, e As MouseEventArgs) Handles ComboBoxEtat.MouseMove
        If Not AUTORISER_DRAG Then Exit Sub
        If isResizing Then
            Dim cb = ComboBoxEtat
            Dim newWidth = startWidth + (e.X - startX)
            ' Gap to Button10, read before the width is set so Button10 can be moved to keep it.
            Dim espace = Button10.Left - (cb.Left + cb.Width)
            If newWidth > 50 Then
                cb.Width = newWidth
                Button10.Left = cb.Left + cb.Width + espace
            End If
        ElseIf isDragging Then
            Label15.BringToFront()
            Button10.BringToFront()
            ComboBoxEtat.BringToFront()
            ' Shift by e.X minus offsetX. Label15 and Button10 follow with the same delta.
            ComboBoxEtat.Left = e.X + ComboBoxEtat.Left - offsetX
            ComboBoxEtat.Top = e.Y + ComboBoxEtat.Top - offsetY
            Label15.Left = e.X + Label15.Left - offsetX
            Label15.Top = e.Y + Label15.Top - offsetY
            Button10.Left = e.X + Button10.Left - offsetX
            Button10.Top = e.Y + Button10.Top - offsetY
        Else
            ' Juste changer le curseur selon la zone
            If IsNearRightEdge(sender, e.X) Then
                ComboBoxEtat.Cursor = System.Windows.Forms.Cursors.SizeWE
            Else
                ComboBoxEtat.Cursor = System.Windows.Forms.Cursors.SizeAll
            End If
        End If
    End Sub

    Private Sub ComboBoxEtat_MouseUp(sender As Object, e As MouseEventArgs) Handles ComboBoxEtat.MouseUp
        ' Release ends the gesture and saves.
        FinDragging_FinResizing_qualite()
    End Sub

    Private Sub ComboBoxEtat_MouseLeave(sender As Object, e As EventArgs) Handles ComboBoxEtat.MouseLeave
        ' Leaving the box ends the gesture as well, with the same save.
        FinDragging_FinResizing_qualite()
    End Sub

    ''' <summary>
    ''' End step for ComboBoxEtat, following the same layout as the other combo box routines: three
    ''' controls' positions after a drag, or width plus Button10.Left after a resize.
    ''' </summary>
    Private Sub FinDragging_FinResizing_qualite()

        If isDragging Then
            isDragging = False
            Me.Cursor = System.Windows.Forms.Cursors.Default

            ' Sauvegarder la nouvelle position
            SaveSetting("DataWh", "ComboBoxEtat", "left", ComboBoxEtat.Left)
            SaveSetting("DataWh", "ComboBoxEtat", "top", ComboBoxEtat.Top)
            SaveSetting("DataWh", "Label15", "left", Label15.Left)
            SaveSetting("DataWh", "Label15", "top", Label15.Top)
            SaveSetting("DataWh", "Button10", "left", Button10.Left)
            SaveSetting("DataWh", "Button10", "top", Button10.Top)

        End If

        If isResizing Then
            isResizing = False
            Me.Cursor = System.Windows.Forms.Cursors.Default

            ' Sauvegarder la nouvelle taille
            SaveSetting("DataWh", "ComboBoxEtat", "width", ComboBoxEtat.Width)
            SaveSetting("DataWh", "Button10", "left", Button10.Left)

        End If
    End Sub


    ''' <summary>
    ''' IDTextBox is paired with IDLabel and uses the text box rules: a 10-pixel minimum and no form
    ''' cursor change during a resize.
    ''' </summary>
    Private Sub IDTextBox_MouseDown(sender As Object, e As MouseEventArgs) Handles IDTextBox.MouseDown
        If Not AUTORISER_DRAG Then Exit Sub
        If e.Button = Windows.Forms.MouseButtons.Left Then
            If IsNearRightEdge(sender, e.X) Then
                ' Commencer le redimensionnement
                isResizing = True
                startX = e.X
                startWidth = IDTextBox.Width
            Else
                ' Commencer le déplacement
                isDragging = True
                offsetX = e.X
                offsetY = e.Y
                Me.Cursor = System.Windows.Forms.Cursors.SizeAll
            End If
        End If
    End Sub

    Private Sub IDTextBox_MouseMove(sender As Object, e As MouseEventArgs) Handles IDTextBox.MouseMove
        If Not AUTORISER_DRAG Then Exit Sub
        If isResizing Then
            Dim txt = IDTextBox
            Dim newWidth = startWidth + (e.X - startX)
            ' A width of 10 or less is ignored, so the text box keeps its last accepted width.
            If newWidth > 10 Then txt.Width = newWidth
        ElseIf isDragging Then
            IDLabel.BringToFront()
            IDTextBox.BringToFront()
            ' IDLabel gets the same e.X minus offsetX shift so the pair moves as one.
            IDTextBox.Left = e.X + IDTextBox.Left - offsetX
            IDTextBox.Top = e.Y + IDTextBox.Top - offsetY
            IDLabel.Left = e.X + IDLabel.Left - offsetX
            IDLabel.Top = e.Y + IDLabel.Top - offsetY
        Else
            ' Juste changer le curseur selon la zone
            If IsNearRightEdge(sender, e.X) Then
                IDTextBox.Cursor = System.Windows.Forms.Cursors.SizeWE
            Else
                IDTextBox.Cursor = System.Windows.Forms.Cursors.SizeAll
            End If
        End If
    End Sub

    ''' <summary>
    ''' Release handler for IDTextBox. Positions are saved after a drag, and the width after a
    ''' resize.
    ''' </summary>
    Private Sub IDTextBox_MouseUp(sender As Object, e As MouseEventArgs) Handles IDTextBox.MouseUp

        If isDragging Then
            IDTextBox.BringToFront()
            isDragging = False
            Me.Cursor = System.Windows.Forms.Cursors.Default

            SaveSetting("DataWh", "IDTextBox", "left", IDTextBox.Left)
            SaveSetting("DataWh", "IDTextBox", "top", IDTextBox.Top)
            SaveSetting("DataWh", "IDLabel", "left", IDLabel.Left)
            SaveSetting("DataWh", "IDLabel", "top", IDLabel.Top)

        End If

        If isResizing Then
            isResizing = False

            SaveSetting("DataWh", "IDTextBox", "width", IDTextBox.Width)

        End If
    End Sub

    ''' <summary>
    ''' A press on ValeurEstimeeTextBox only starts a drag. There is no edge test, so isResizing is
    ''' never set from here; the handler records the grab offsets and sets the form cursor like the
    ''' others.
    ''' </summary>
    Private Sub ValeurEstimeeTextBox_MouseDown(sender As Object, e As MouseEventArgs) Handles ValeurEstimeeTextBox.MouseDown
        If Not AUTORISER_DRAG Then Exit Sub
        If e.Button = Windows.Forms.MouseButtons.Left Then
            isDragging = True
            offsetX = e.X
            offsetY = e.Y
            Me.Cursor = System.Windows.Forms.Cursors.SizeAll
        End If
    End Sub

End Class
