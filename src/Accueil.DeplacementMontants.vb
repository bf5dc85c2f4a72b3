' Lets the user drag a block of fifteen controls (value, purchase price, quantity, NC and O text
' boxes plus their labels) as one unit, and saves where it lands. A left-button MouseDown on a
' text box sets the shared isDragging flag and records the pointer offset inside that box in
' offsetX and offsetY. While the flag is set, each MouseMove shifts every control in the block by
' the same amount, so their relative layout never changes. On MouseUp the flag is cleared and the
' left and top of all fifteen controls are written with SaveSetting under the "DataWh" key, one
' section per control name. Every handler except MouseUp does nothing unless AUTORISER_DRAG is
' true.
Imports Microsoft.VisualBasic.Devices
Imports Microsoft.Win32
Imports System.Security.Cryptography
Imports Excel = Microsoft.Office.Interop.Excel
Imports System.Data.OleDb
Imports System.Net.Http
Imports System.Windows
Partial Public Class Accueil
    Inherits System.Windows.Forms.Form

#Region "DRAG"

    ''' <summary>
    ''' Moves the whole block while a drag is active and the pointer is over ValeurEstimeeTextBox.
    ''' Its body is the same as the other MouseMove handlers in this region, so any change to the
    ''' block must be made in every copy.
    ''' </summary>
    Private Sub ValeurEstimeeTextBox_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles ValeurEstimeeTextBox.MouseMove
        ' When dragging is not allowed this exits before the cursor hint in the Else branch, so
        ' the SizeAll cursor is only shown when the block can actually be moved.
        If Not AUTORISER_DRAG Then Exit Sub
        ' isDragging and offsetX/offsetY are class-level fields shared by every handler here, so
        ' this branch runs whenever any MouseDown in the group has started a drag and no MouseUp
        ' has ended it yet.
        If isDragging Then
            'Label du dessus
            Me.Valeur_estiméeLabel.BringToFront()
            ' Each BringToFront call puts its control on top of the z-order, so the last call
            ' wins. The labels are raised first and the text boxes after them, which leaves the
            ' text boxes above the labels and QuantitéOTextBox topmost.
            Me.PrixAchatLabel.BringToFront()
            Me.Label3.BringToFront()
            'Prem textboxe du dessus
            Me.ValeurEstimeeTextBox.BringToFront()
            Me.PrixAchatTextBox.BringToFront()
            Me.QuantitéTextBox.BringToFront()

            Me.CoteNCTextBox.BringToFront()
            Me.PrixNCTextBox.BringToFront()
            Me.QuantitéNCTextBox.BringToFront()

            Me.CoteOtextBox.BringToFront()
            Me.PrixOTextBox.BringToFront()
            Me.QuantitéOTextBox.BringToFront()
            ' e.X and e.Y are relative to the control that gets the event. Adding e.X - offsetX
            ' moves the control by the distance the pointer has travelled since it was grabbed.
            ' Example: offsetX=12, offsetY=4 and a move reporting (20,1) shifts every control 8
            ' pixels right and 3 pixels up. After that shift the pointer again sits at (12,4)
            ' inside the grabbed box, so the next event measures only the new movement.
            ValeurEstimeeTextBox.Left = e.X + ValeurEstimeeTextBox.Left - offsetX
            ValeurEstimeeTextBox.Top = e.Y + ValeurEstimeeTextBox.Top - offsetY

            Valeur_estiméeLabel.Left = e.X + Valeur_estiméeLabel.Left - offsetX
            Valeur_estiméeLabel.Top = e.Y + Valeur_estiméeLabel.Top - offsetY

            PrixAchatLabel.Left = e.X + PrixAchatLabel.Left - offsetX
            PrixAchatLabel.Top = e.Y + PrixAchatLabel.Top - offsetY

            Label3.Left = e.X + Label3.Left - offsetX
            Label3.Top = e.Y + Label3.Top - offsetY

            ' Label4, Label5 and Label17 move with the block but are not raised above the other
            ' controls while it moves.
            Label4.Left = e.X + Label4.Left - offsetX
            Label4.Top = e.Y + Label4.Top - offsetY

            Label5.Left = e.X + Label5.Left - offsetX
            Label5.Top = e.Y + Label5.Top - offsetY

            Label17.Left = e.X + Label17.Left - offsetX
            Label17.Top = e.Y + Label17.Top - offsetY

            PrixAchatTextBox.Left = e.X + PrixAchatTextBox.Left - offsetX
            PrixAchatTextBox.Top = e.Y + PrixAchatTextBox.Top - offsetY

            QuantitéTextBox.Left = e.X + QuantitéTextBox.Left - offsetX
            QuantitéTextBox.Top = e.Y + QuantitéTextBox.Top - offsetY

            CoteNCTextBox.Left = e.X + CoteNCTextBox.Left - offsetX
            CoteNCTextBox.Top = e.Y + CoteNCTextBox.Top - offsetY

            PrixNCTextBox.Left = e.X + PrixNCTextBox.Left - offsetX
            PrixNCTextBox.Top = e.Y + PrixNCTextBox.Top - offsetY

            QuantitéNCTextBox.Left = e.X + QuantitéNCTextBox.Left - offsetX
            QuantitéNCTextBox.Top = e.Y + QuantitéNCTextBox.Top - offsetY

            CoteOtextBox.Left = e.X + CoteOtextBox.Left - offsetX
            CoteOtextBox.Top = e.Y + CoteOtextBox.Top - offsetY

            PrixOTextBox.Left = e.X + PrixOTextBox.Left - offsetX
            PrixOTextBox.Top = e.Y + PrixOTextBox.Top - offsetY

            QuantitéOTextBox.Left = e.X + QuantitéOTextBox.Left - offsetX
            QuantitéOTextBox.Top = e.Y + QuantitéOTextBox.Top - offsetY


        Else
            ' When no drag is active, pointing at the box only sets that box's own cursor to
            ' SizeAll as a hint. The form cursor is changed separately when a drag starts and
            ' ends.
            ValeurEstimeeTextBox.Cursor = System.Windows.Forms.Cursors.SizeAll
        End If
    End Sub

    ''' <summary>
    ''' Ends a drag that began on ValeurEstimeeTextBox and saves the final positions. It does not
    ''' check AUTORISER_DRAG, so a drag that has already started is always finished and saved.
    ''' </summary>
    Private Sub ValeurEstimeeTextBox_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles ValeurEstimeeTextBox.MouseUp
        If isDragging Then
            ' This raises the released box once more, above the QuantitéOTextBox that the last
            ' MouseMove left on top.
            ValeurEstimeeTextBox.BringToFront()
            ' Clearing the flag first stops any later MouseMove from shifting the block before the
            ' positions below are saved.
            isDragging = False
            Me.Cursor = System.Windows.Forms.Cursors.Default

            ' SaveSetting stores each value as a string in the current user's Visual Basic program
            ' settings, under "DataWh", then the section named after the control, then the key
            ' "left" or "top". The fifteen controls saved here are the same fifteen moved in
            ' MouseMove, which gives thirty writes on each drop.
            SaveSetting("DataWh", "ValeurEstimeeTextBox", "left", CStr(ValeurEstimeeTextBox.Left))
            SaveSetting("DataWh", "ValeurEstimeeTextBox", "top", CStr(ValeurEstimeeTextBox.Top))

            SaveSetting("DataWh", "Valeur_estiméeLabel", "left", CStr(Valeur_estiméeLabel.Left))
            SaveSetting("DataWh", "Valeur_estiméeLabel", "top", CStr(Valeur_estiméeLabel.Top))


            SaveSetting("DataWh", "PrixAchatLabel", "left", CStr(PrixAchatLabel.Left))
            SaveSetting("DataWh", "PrixAchatLabel", "top", CStr(PrixAchatLabel.Top))

            SaveSetting("DataWh", "Label3", "left", CStr(Label3.Left))
            SaveSetting("DataWh", "Label3", "top", CStr(Label3.Top))

            SaveSetting("DataWh", "Label4", "left", CStr(Label4.Left))
            SaveSetting("DataWh", "Label4", "top", CStr(Label4.Top))

            SaveSetting("DataWh", "Label5", "left", CStr(Label5.Left))
            SaveSetting("DataWh", "Label5", "top", CStr(Label5.Top))

            SaveSetting("DataWh", "Label17", "left", CStr(Label17.Left))
            SaveSetting("DataWh", "Label17", "top", CStr(Label17.Top))

            SaveSetting("DataWh", "PrixAchatTextBox", "left", CStr(PrixAchatTextBox.Left))
            SaveSetting("DataWh", "PrixAchatTextBox", "top", CStr(PrixAchatTextBox.Top))

            SaveSetting("DataWh", "QuantitéTextBox", "left", CStr(QuantitéTextBox.Left))
            SaveSetting("DataWh", "QuantitéTextBox", "top", CStr(QuantitéTextBox.Top))

            SaveSetting("DataWh", "CoteNCTextBox", "left", CStr(CoteNCTextBox.Left))
            SaveSetting("DataWh", "CoteNCTextBox", "top", CStr(CoteNCTextBox.Top))

            SaveSetting("DataWh", "PrixNCTextBox", "left", CStr(PrixNCTextBox.Left))
            SaveSetting("DataWh", "PrixNCTextBox", "top", CStr(PrixNCTextBox.Top))

            SaveSetting("DataWh", "QuantitéNCTextBox", "left", CStr(QuantitéNCTextBox.Left))
            SaveSetting("DataWh", "QuantitéNCTextBox", "top", CStr(QuantitéNCTextBox.Top))

            SaveSetting("DataWh", "CoteOtextBox", "left", CStr(CoteOtextBox.Left))
            SaveSetting("DataWh", "CoteOtextBox", "top", CStr(CoteOtextBox.Top))

            SaveSetting("DataWh", "PrixOTextBox", "left", CStr(PrixOTextBox.Left))
            SaveSetting("DataWh", "PrixOTextBox", "top", CStr(PrixOTextBox.Top))

            SaveSetting("DataWh", "QuantitéOTextBox", "left", CStr(QuantitéOTextBox.Left))
            SaveSetting("DataWh", "QuantitéOTextBox", "top", CStr(QuantitéOTextBox.Top))
        End If
    End Sub
    ''' <summary>
    ''' Starts a block drag from PrixAchatTextBox. Only the left button counts, and a right or
    ''' middle press leaves isDragging unchanged.
    ''' </summary>
    Private Sub PrixAchatTextBox_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles PrixAchatTextBox.MouseDown
        If Not AUTORISER_DRAG Then Exit Sub
        If e.Button = System.Windows.Forms.MouseButtons.Left Then
            isDragging = True
            ' The press point inside the box becomes the reference offset. Every later move is
            ' measured from this point, so it must be recorded before the first MouseMove arrives.
            offsetX = e.X
            offsetY = e.Y
            ' During a drag the cursor is set on the form rather than on the box. The MouseUp
            ' handlers set it back to Default.
            Me.Cursor = System.Windows.Forms.Cursors.SizeAll
        End If
    End Sub
    ''' <summary>
    ''' This handler repeats the block move of ValeurEstimeeTextBox_MouseMove for events raised by
    ''' PrixAchatTextBox. Because e is relative to PrixAchatTextBox, it matches the offset stored by
    ''' PrixAchatTextBox_MouseDown.
    ''' </summary>
    Private Sub PrixAchatTextBox_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles PrixAchatTextBox.MouseMove
        If Not AUTORISER_DRAG Then Exit Sub
        ' The flag is shared by the whole group, so a drag started by another box's MouseDown is
        ' also followed here if the pointer events arrive at this box.
        If isDragging Then
            'Label du dessus
            Me.Valeur_estiméeLabel.BringToFront()
            Me.PrixAchatLabel.BringToFront()
            Me.Label3.BringToFront()
            'Prem textboxe du dessus
            Me.ValeurEstimeeTextBox.BringToFront()
            Me.PrixAchatTextBox.BringToFront()
            Me.QuantitéTextBox.BringToFront()

            Me.CoteNCTextBox.BringToFront()
            Me.PrixNCTextBox.BringToFront()
            Me.QuantitéNCTextBox.BringToFront()

            Me.CoteOtextBox.BringToFront()
            Me.PrixOTextBox.BringToFront()
            Me.QuantitéOTextBox.BringToFront()
            ' Every control gets the same delta in this handler. Leaving one control out of this
            ' list would let it drift away from the rest of the block.
            ValeurEstimeeTextBox.Left = e.X + ValeurEstimeeTextBox.Left - offsetX
            ValeurEstimeeTextBox.Top = e.Y + ValeurEstimeeTextBox.Top - offsetY

            Valeur_estiméeLabel.Left = e.X + Valeur_estiméeLabel.Left - offsetX
            Valeur_estiméeLabel.Top = e.Y + Valeur_estiméeLabel.Top - offsetY

            PrixAchatLabel.Left = e.X + PrixAchatLabel.Left - offsetX
            PrixAchatLabel.Top = e.Y + PrixAchatLabel.Top - offsetY

            Label3.Left = e.X + Label3.Left - offsetX
            Label3.Top = e.Y + Label3.Top - offsetY

            Label4.Left = e.X + Label4.Left - offsetX
            Label4.Top = e.Y + Label4.Top - offsetY

            Label5.Left = e.X + Label5.Left - offsetX
            Label5.Top = e.Y + Label5.Top - offsetY

            Label17.Left = e.X + Label17.Left - offsetX
            Label17.Top = e.Y + Label17.Top - offsetY

            PrixAchatTextBox.Left = e.X + PrixAchatTextBox.Left - offsetX
            PrixAchatTextBox.Top = e.Y + PrixAchatTextBox.Top - offsetY

            QuantitéTextBox.Left = e.X + QuantitéTextBox.Left - offsetX
            QuantitéTextBox.Top = e.Y + QuantitéTextBox.Top - offsetY

            CoteNCTextBox.Left = e.X + CoteNCTextBox.Left - offsetX
            CoteNCTextBox.Top = e.Y + CoteNCTextBox.Top - offsetY

            PrixNCTextBox.Left = e.X + PrixNCTextBox.Left - offsetX
            PrixNCTextBox.Top = e.Y + PrixNCTextBox.Top - offsetY

            QuantitéNCTextBox.Left = e.X + QuantitéNCTextBox.Left - offsetX
            QuantitéNCTextBox.Top = e.Y + QuantitéNCTextBox.Top - offsetY

            CoteOtextBox.Left = e.X + CoteOtextBox.Left - offsetX
            CoteOtextBox.Top = e.Y + CoteOtextBox.Top - offsetY

            PrixOTextBox.Left = e.X + PrixOTextBox.Left - offsetX
            PrixOTextBox.Top = e.Y + PrixOTextBox.Top - offsetY

            QuantitéOTextBox.Left = e.X + QuantitéOTextBox.Left - offsetX
            QuantitéOTextBox.Top = e.Y + QuantitéOTextBox.Top - offsetY

        Else
            ' This shows the hover hint only on PrixAchatTextBox. The other controls get their
            ' hints from their own handlers.
            PrixAchatTextBox.Cursor = System.Windows.Forms.Cursors.SizeAll
        End If
    End Sub
    ''' <summary>
    ''' Ends a PrixAchatTextBox drag. It saves exactly the same set of controls and keys as the
    ''' other MouseUp handlers, so whichever box was dragged, the stored layout is complete.
    ''' </summary>
    Private Sub PrixAchatTextBox_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles PrixAchatTextBox.MouseUp
        If isDragging Then
            ' PrixAchatTextBox is raised once more when it is released, above the box that the
            ' last MouseMove left on top.
            PrixAchatTextBox.BringToFront()
            isDragging = False
            Me.Cursor = System.Windows.Forms.Cursors.Default

            ' The stored values are the current absolute Left and Top of each control on the form.
            ' No offset is subtracted, because offsetX and offsetY only apply while a drag is in
            ' progress.
            SaveSetting("DataWh", "ValeurEstimeeTextBox", "left", CStr(ValeurEstimeeTextBox.Left))
            SaveSetting("DataWh", "ValeurEstimeeTextBox", "top", CStr(ValeurEstimeeTextBox.Top))

            SaveSetting("DataWh", "Valeur_estiméeLabel", "left", CStr(Valeur_estiméeLabel.Left))
            SaveSetting("DataWh", "Valeur_estiméeLabel", "top", CStr(Valeur_estiméeLabel.Top))

            SaveSetting("DataWh", "PrixAchatLabel", "left", CStr(PrixAchatLabel.Left))
            SaveSetting("DataWh", "PrixAchatLabel", "top", CStr(PrixAchatLabel.Top))

            SaveSetting("DataWh", "Label3", "left", CStr(Label3.Left))
            SaveSetting("DataWh", "Label3", "top", CStr(Label3.Top))

            SaveSetting("DataWh", "Label4", "left", CStr(Label4.Left))
            SaveSetting("DataWh", "Label4", "top", CStr(Label4.Top))

            SaveSetting("DataWh", "Label5", "left", CStr(Label5.Left))
            SaveSetting("DataWh", "Label5", "top", CStr(Label5.Top))

            SaveSetting("DataWh", "Label17", "left", CStr(Label17.Left))
            SaveSetting("DataWh", "Label17", "top", CStr(Label17.Top))

            SaveSetting("DataWh", "PrixAchatTextBox", "left", CStr(PrixAchatTextBox.Left))
            SaveSetting("DataWh", "PrixAchatTextBox", "top", CStr(PrixAchatTextBox.Top))

            SaveSetting("DataWh", "QuantitéTextBox", "left", CStr(QuantitéTextBox.Left))
            SaveSetting("DataWh", "QuantitéTextBox", "top", CStr(QuantitéTextBox.Top))

            SaveSetting("DataWh", "CoteNCTextBox", "left", CStr(CoteNCTextBox.Left))
            SaveSetting("DataWh", "CoteNCTextBox", "top", CStr(CoteNCTextBox.Top))

            SaveSetting("DataWh", "PrixNCTextBox", "left", CStr(PrixNCTextBox.Left))
            SaveSetting("DataWh", "PrixNCTextBox", "top", CStr(PrixNCTextBox.Top))

            SaveSetting("DataWh", "QuantitéNCTextBox", "left", CStr(QuantitéNCTextBox.Left))
            SaveSetting("DataWh", "QuantitéNCTextBox", "top", CStr(QuantitéNCTextBox.Top))

            SaveSetting("DataWh", "CoteOtextBox", "left", CStr(CoteOtextBox.Left))
            SaveSetting("DataWh", "CoteOtextBox", "top", CStr(CoteOtextBox.Top))

            SaveSetting("DataWh", "PrixOTextBox", "left", CStr(PrixOTextBox.Left))
            SaveSetting("DataWh", "PrixOTextBox", "top", CStr(PrixOTextBox.Top))

            SaveSetting("DataWh", "QuantitéOTextBox", "left", CStr(QuantitéOTextBox.Left))
            SaveSetting("DataWh", "QuantitéOTextBox", "top", CStr(QuantitéOTextBox.Top))
        End If


    End Sub

    ''' <summary>
    ''' Starts a block drag from CoteNCTextBox, storing the press point inside that box as the
    ''' reference offset.
    ''' </summary>
    Private Sub CoteNCTextBox_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles CoteNCTextBox.MouseDown
        If Not AUTORISER_DRAG Then Exit Sub
        ' A press with any button other than the left one leaves isDragging and the offsets
        ' unchanged.
        If e.Button = System.Windows.Forms.MouseButtons.Left Then
            isDragging = True
            offsetX = e.X
            offsetY = e.Y
            Me.Cursor = System.Windows.Forms.Cursors.SizeAll
        End If
    End Sub

    ''' <summary>
    ''' One handler serves both CoteNCTextBox and PrixNCTextBox. e is relative to whichever box
    ''' raised the event, which matches the offset stored by that box's own MouseDown handler.
    ''' </summary>
    Private Sub CoteNCTextBox_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles CoteNCTextBox.MouseMove, PrixNCTextBox.MouseMove
        If Not AUTORISER_DRAG Then Exit Sub
        If isDragging Then
            'Label du dessus
            Me.Valeur_estiméeLabel.BringToFront()
            Me.PrixAchatLabel.BringToFront()
            Me.Label3.BringToFront()
            'Prem textboxe du dessus
            Me.ValeurEstimeeTextBox.BringToFront()
            Me.PrixAchatTextBox.BringToFront()
            Me.QuantitéTextBox.BringToFront()

            Me.CoteNCTextBox.BringToFront()
            Me.PrixNCTextBox.BringToFront()
            Me.QuantitéNCTextBox.BringToFront()

            Me.CoteOtextBox.BringToFront()
            Me.PrixOTextBox.BringToFront()
            Me.QuantitéOTextBox.BringToFront()
            ' All fifteen controls are shifted by e.X - offsetX and e.Y - offsetY. Because every
            ' position is computed from the same event values, the order of these assignments does
            ' not change the result.
            ValeurEstimeeTextBox.Left = e.X + ValeurEstimeeTextBox.Left - offsetX
            ValeurEstimeeTextBox.Top = e.Y + ValeurEstimeeTextBox.Top - offsetY

            Valeur_estiméeLabel.Left = e.X + Valeur_estiméeLabel.Left - offsetX
            Valeur_estiméeLabel.Top = e.Y + Valeur_estiméeLabel.Top - offsetY

            PrixAchatLabel.Left = e.X + PrixAchatLabel.Left - offsetX
            PrixAchatLabel.Top = e.Y + PrixAchatLabel.Top - offsetY

            Label3.Left = e.X + Label3.Left - offsetX
            Label3.Top = e.Y + Label3.Top - offsetY

            Label4.Left = e.X + Label4.Left - offsetX
            Label4.Top = e.Y + Label4.Top - offsetY

            Label5.Left = e.X + Label5.Left - offsetX
            Label5.Top = e.Y + Label5.Top - offsetY

            Label17.Left = e.X + Label17.Left - offsetX
            Label17.Top = e.Y + Label17.Top - offsetY

            PrixAchatTextBox.Left = e.X + PrixAchatTextBox.Left - offsetX
            PrixAchatTextBox.Top = e.Y + PrixAchatTextBox.Top - offsetY

            QuantitéTextBox.Left = e.X + QuantitéTextBox.Left - offsetX
            QuantitéTextBox.Top = e.Y + QuantitéTextBox.Top - offsetY

            CoteNCTextBox.Left = e.X + CoteNCTextBox.Left - offsetX
            CoteNCTextBox.Top = e.Y + CoteNCTextBox.Top - offsetY

            PrixNCTextBox.Left = e.X + PrixNCTextBox.Left - offsetX
            PrixNCTextBox.Top = e.Y + PrixNCTextBox.Top - offsetY

            QuantitéNCTextBox.Left = e.X + QuantitéNCTextBox.Left - offsetX
            QuantitéNCTextBox.Top = e.Y + QuantitéNCTextBox.Top - offsetY

            CoteOtextBox.Left = e.X + CoteOtextBox.Left - offsetX
            CoteOtextBox.Top = e.Y + CoteOtextBox.Top - offsetY

            PrixOTextBox.Left = e.X + PrixOTextBox.Left - offsetX
            PrixOTextBox.Top = e.Y + PrixOTextBox.Top - offsetY

            QuantitéOTextBox.Left = e.X + QuantitéOTextBox.Left - offsetX
            QuantitéOTextBox.Top = e.Y + QuantitéOTextBox.Top - offsetY
        Else
            ' Only CoteNCTextBox gets the SizeAll cursor here, even when the event comes from
            ' PrixNCTextBox.
            CoteNCTextBox.Cursor = System.Windows.Forms.Cursors.SizeAll
        End If
    End Sub

    ''' <summary>
    ''' Also handles MouseUp from PrixNCTextBox. If no drag is active, releasing the button does
    ''' nothing and no settings are written.
    ''' </summary>
    Private Sub CoteNCTextBox_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles CoteNCTextBox.MouseUp, PrixNCTextBox.MouseUp
        If isDragging Then
            ' CoteNCTextBox is raised whichever of the two boxes raised the event.
            CoteNCTextBox.BringToFront()
            isDragging = False
            Me.Cursor = System.Windows.Forms.Cursors.Default

            ' Writes the same thirty "DataWh" values as the other MouseUp handlers. A later drop
            ' overwrites the earlier values, so only the last layout is kept.
            SaveSetting("DataWh", "ValeurEstimeeTextBox", "left", CStr(ValeurEstimeeTextBox.Left))
            SaveSetting("DataWh", "ValeurEstimeeTextBox", "top", CStr(ValeurEstimeeTextBox.Top))

            SaveSetting("DataWh", "Valeur_estiméeLabel", "left", CStr(Valeur_estiméeLabel.Left))
            SaveSetting("DataWh", "Valeur_estiméeLabel", "top", CStr(Valeur_estiméeLabel.Top))

            SaveSetting("DataWh", "PrixAchatLabel", "left", CStr(PrixAchatLabel.Left))
            SaveSetting("DataWh", "PrixAchatLabel", "top", CStr(PrixAchatLabel.Top))

            SaveSetting("DataWh", "Label3", "left", CStr(Label3.Left))
            SaveSetting("DataWh", "Label3", "top", CStr(Label3.Top))

            SaveSetting("DataWh", "Label4", "left", CStr(Label4.Left))
            SaveSetting("DataWh", "Label4", "top", CStr(Label4.Top))

            SaveSetting("DataWh", "Label5", "left", CStr(Label5.Left))
            SaveSetting("DataWh", "Label5", "top", CStr(Label5.Top))

            SaveSetting("DataWh", "Label17", "left", CStr(Label17.Left))
            SaveSetting("DataWh", "Label17", "top", CStr(Label17.Top))

            SaveSetting("DataWh", "PrixAchatTextBox", "left", CStr(PrixAchatTextBox.Left))
            SaveSetting("DataWh", "PrixAchatTextBox", "top", CStr(PrixAchatTextBox.Top))

            SaveSetting("DataWh", "QuantitéTextBox", "left", CStr(QuantitéTextBox.Left))
            SaveSetting("DataWh", "QuantitéTextBox", "top", CStr(QuantitéTextBox.Top))

            SaveSetting("DataWh", "CoteNCTextBox", "left", CStr(CoteNCTextBox.Left))
            SaveSetting("DataWh", "CoteNCTextBox", "top", CStr(CoteNCTextBox.Top))

            SaveSetting("DataWh", "PrixNCTextBox", "left", CStr(PrixNCTextBox.Left))
            SaveSetting("DataWh", "PrixNCTextBox", "top", CStr(PrixNCTextBox.Top))

            SaveSetting("DataWh", "QuantitéNCTextBox", "left", CStr(QuantitéNCTextBox.Left))
            SaveSetting("DataWh", "QuantitéNCTextBox", "top", CStr(QuantitéNCTextBox.Top))

            SaveSetting("DataWh", "CoteOtextBox", "left", CStr(CoteOtextBox.Left))
            SaveSetting("DataWh", "CoteOtextBox", "top", CStr(CoteOtextBox.Top))

            SaveSetting("DataWh", "PrixOTextBox", "left", CStr(PrixOTextBox.Left))
            SaveSetting("DataWh", "PrixOTextBox", "top", CStr(PrixOTextBox.Top))

            SaveSetting("DataWh", "QuantitéOTextBox", "left", CStr(QuantitéOTextBox.Left))
            SaveSetting("DataWh", "QuantitéOTextBox", "top", CStr(QuantitéOTextBox.Top))
        End If
    End Sub

    ''' <summary>
    ''' Starts a block drag from PrixNCTextBox. Its MouseMove and MouseUp events are handled by the
    ''' CoteNCTextBox handlers above.
    ''' </summary>
    Private Sub PrixNCTextBox_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles PrixNCTextBox.MouseDown
        If Not AUTORISER_DRAG Then Exit Sub
        If e.Button = System.Windows.Forms.MouseButtons.Left Then
            isDragging = True
            ' The offsets are relative to PrixNCTextBox. This matches the e values that the shared
            ' CoteNCTextBox_MouseMove handler receives while PrixNCTextBox is being dragged.
            offsetX = e.X
            offsetY = e.Y
            Me.Cursor = System.Windows.Forms.Cursors.SizeAll
        End If
    End Sub

#End Region

End Class
