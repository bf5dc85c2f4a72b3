''' <summary>
''' Shows the front image from the Accueil form in a separate window titled with two of Accueil's
''' text boxes, sizing the picture from Accueil's picture box and placing the window over Accueil.
''' Load copies the image and picks a size mode. Every size change of the picture box raises the
''' Resize handler, which resizes the window, clamps it to Accueil, moves it and places the close
''' label under the picture.
''' </summary>
Public Class ImageTimbre
    Private Sub ImageTimbre_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Windows taller than 80% of Accueil are centred vertically on it; shorter ones sit 1.4
        ' times the picture box's top offset below Accueil's top.
        If Me.Height > Accueil.Height * 0.8 Then
            Me.Top = Accueil.Top + (Accueil.Height - Me.Height) / 2
        Else
            Me.Top = Accueil.Top + Accueil.AversPictureBox.Top * 1.4
        End If
        Me.Text = Accueil.TextBoxParticularite.Text + " " + Accueil.Valeur_facialeTextBox.Text
        Me.PictureBoxtimbre.Image = Accueil.AversPictureBox.Image
        ' A CenterImage source is zoomed into a box 1.4 times Accueil's picture box, so 200x150
        ' becomes 280x210.
        If Accueil.AversPictureBox.SizeMode = PictureBoxSizeMode.CenterImage Then
            Me.PictureBoxtimbre.SizeMode = PictureBoxSizeMode.Zoom
            Me.PictureBoxtimbre.Width = Accueil.AversPictureBox.Width * 1.4
            Me.PictureBoxtimbre.Height = Accueil.AversPictureBox.Height * 1.4
        Else
            ' AutoSize first fits the box to the image; only when both sides stay under 1.4 times
            ' Accueil's box is it enlarged and zoomed instead.
            Me.PictureBoxtimbre.SizeMode = PictureBoxSizeMode.AutoSize
            If Me.PictureBoxtimbre.Width < Accueil.AversPictureBox.Width * 1.4 And Me.PictureBoxtimbre.Height < Accueil.AversPictureBox.Height * 1.4 Then
                Me.PictureBoxtimbre.SizeMode = PictureBoxSizeMode.Zoom
                Me.PictureBoxtimbre.Width = Accueil.AversPictureBox.Width * 1.4
                Me.PictureBoxtimbre.Height = Accueil.AversPictureBox.Height * 1.4
            End If
        End If


        ' A window that would pass Accueil's right edge when starting at the picture box's left is
        ' aligned to that right edge instead.
        If Me.Width > Accueil.Width - Accueil.AversPictureBox.Left Then
            Me.Left = Accueil.Left + (Accueil.Width - Me.Width)
        Else
            Me.Left = Accueil.Left + Accueil.AversPictureBox.Left
        End If
        ' An image larger than the window is zoomed into a box nearly as large as Accueil.
        If Me.PictureBoxtimbre.Image.Width > Me.Width Or Me.PictureBoxtimbre.Image.Height > Me.Height Then
            Me.PictureBoxtimbre.Width = Accueil.Width - 39
            Me.PictureBoxtimbre.Height = Accueil.Height - 100
            Me.PictureBoxtimbre.SizeMode = PictureBoxSizeMode.Zoom
        End If

    End Sub

    Private Sub PictureBoxtimbre_Click(sender As Object, e As EventArgs) Handles PictureBoxtimbre.Click

    End Sub

    Private Sub PictureBoxtimbre_Resize(sender As Object, e As EventArgs) Handles PictureBoxtimbre.Resize

        ' The window is the picture plus 39 by 78 pixels, at least Accueil's height divided by 4.5
        ' on each side, then capped to Accueil's width and its height minus 20.
        Me.Width = Maximum(Me.PictureBoxtimbre.Width + 39, Accueil.Height / 4.5)
        Me.Height = Maximum(Me.PictureBoxtimbre.Height + 78, Accueil.Height / 4.5)

        Me.Width = Minimum(Me.Width, Accueil.Width)
        Me.Height = Minimum(Me.Height, Accueil.Height - 20)

        If Me.Width > Accueil.Width - Accueil.AversPictureBox.Left Then
            Me.Left = Accueil.Left + (Accueil.Width - Me.Width)
        Else
            Me.Left = Accueil.Left + Accueil.AversPictureBox.Left
        End If

        If Me.Height > Accueil.Height * 0.8 Then
            Me.Top = Accueil.Top + (Accueil.Height - Me.Height) / 2
        Else
            Me.Top = Accueil.Top + Accueil.AversPictureBox.Top * 1.4
        End If

        ' The close label sits 22 pixels below the picture, an eighth of its width in.
        LabelFermer.Top = PictureBoxtimbre.Height + 22
        LabelFermer.Left = PictureBoxtimbre.Width * 1 / 8
    End Sub

    Private Sub LabelFermer_Click(sender As Object, e As EventArgs) Handles LabelFermer.Click
        Me.Close()
    End Sub

    Public Function Maximum(a As Single, b As Single) As Single
        If b > a Then Return b
        Return a
    End Function
    Public Function Minimum(a As Single, b As Single) As Single
        If b < a Then Return b
        Return a
    End Function
End Class
