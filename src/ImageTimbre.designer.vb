<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ImageTimbre
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.LabelFermer = New System.Windows.Forms.Label()
        Me.PictureBoxtimbre = New System.Windows.Forms.PictureBox()
        CType(Me.PictureBoxtimbre, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LabelFermer
        '
        Me.LabelFermer.AutoSize = True
        Me.LabelFermer.BackColor = System.Drawing.Color.Transparent
        Me.LabelFermer.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LabelFermer.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelFermer.ForeColor = System.Drawing.Color.MediumBlue
        Me.LabelFermer.Location = New System.Drawing.Point(27, 190)
        Me.LabelFermer.Name = "LabelFermer"
        Me.LabelFermer.Size = New System.Drawing.Size(53, 16)
        Me.LabelFermer.TabIndex = 50
        Me.LabelFermer.Text = "Fermer"
        '
        'PictureBoxtimbre
        '
        Me.PictureBoxtimbre.BackColor = System.Drawing.Color.Silver
        Me.PictureBoxtimbre.Cursor = System.Windows.Forms.Cursors.Default
        Me.PictureBoxtimbre.Location = New System.Drawing.Point(12, 12)
        Me.PictureBoxtimbre.Name = "PictureBoxtimbre"
        Me.PictureBoxtimbre.Size = New System.Drawing.Size(130, 130)
        Me.PictureBoxtimbre.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBoxtimbre.TabIndex = 49
        Me.PictureBoxtimbre.TabStop = False
        '
        'ImageTimbre
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(294, 225)
        Me.Controls.Add(Me.LabelFermer)
        Me.Controls.Add(Me.PictureBoxtimbre)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ImageTimbre"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "ImageTimbre"
        CType(Me.PictureBoxtimbre, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents LabelFermer As Label
    Friend WithEvents PictureBoxtimbre As PictureBox
End Class
