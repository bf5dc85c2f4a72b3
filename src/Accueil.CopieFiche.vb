' This code sets which record fields and grid columns are shown, opens the lookup-list and option
' dialogs, and duplicates the current record into a new row. initchamp reads stored settings under
' "DataWh"/"ListItem" for each column's visibility, display position and width. It applies them to
' MonnaieDataGridView and to the edit controls tied to each column, and fills COLONNES_A_EXPORTER.
' copier_fiche copies the bound controls into arrays and adds a row through MonnaieBindingSource.
' It gives the row the next sequence number of NOM_COLLEC_COURANTE, writes the copied values back
' and saves through MonnaieTableAdapter. Most menu handlers call SaveEnregistrement before opening
' a modal dialog, so pending edits are stored first.
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports System.Data.SqlTypes
Imports System.Security.Cryptography
Imports System.Net.Mail
Imports System.Net.Mime

Partial Public Class Accueil
    Inherits System.Windows.Forms.Form

    Friend WithEvents AversPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents txtBoxPosition As System.Windows.Forms.TextBox
    Friend WithEvents txtboxRangee As System.Windows.Forms.TextBox
    Friend WithEvents TxtBoxPage As System.Windows.Forms.TextBox
    Friend WithEvents txtboxPoid As System.Windows.Forms.TextBox
    Friend WithEvents TxtboxDiametre As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxClasseur As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxGraveur As System.Windows.Forms.TextBox
    Friend WithEvents ValeurEstimeeTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents PaysLabel As System.Windows.Forms.Label
    Friend WithEvents DevisesLabel As System.Windows.Forms.Label
    Friend WithEvents AnnéeLabel As System.Windows.Forms.Label
    Friend WithEvents Valeur_facialeLabel As System.Windows.Forms.Label
    Friend WithEvents Valeur_estiméeLabel As System.Windows.Forms.Label
    Friend WithEvents MatièreLabel As System.Windows.Forms.Label
    Friend WithEvents EpoqueLabel As System.Windows.Forms.Label
    Friend WithEvents NotesLabel As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label

    ''' <summary>
    ''' Per-column export flags indexed like the grid columns. initchamp writes elements 0 through
    ''' 32 without allocating the array, so it must already hold at least 33 elements when initchamp
    ''' runs.
    ''' </summary>
    Public COLONNES_A_EXPORTER() As Boolean
    ''' <summary>
    ''' Collection name passed to the sequence queries in copier_fiche to read and advance that
    ''' collection's ID counter.
    ''' </summary>
    Public NOM_COLLEC_COURANTE$
    ''' <summary>
    ''' Mirrors stored setting 22 and is set by initchamp; it decides whether the link controls and
    ''' the edit button are shown.
    ''' </summary>
    Public LIEN_VISIBLE As Boolean
    ''' <summary>
    ''' Applies the stored display settings in a fixed order: visibility of columns 1 to 32 and
    ''' their controls, then the section labels, then display order, then widths. Last it passes the
    ''' position array to OrdonnerColonnesMono. Column 0 is never hidden and is always flagged for
    ''' export.
    ''' </summary>
    Public Sub initchamp()

        Dim J%
        ' Sized 34 (indexes 0 to 33), but only 1 to 32 are filled; index 0 stays False.
        Dim COLONNE_VISIBLE() As Boolean = New Boolean(33) {}
        COLONNES_A_EXPORTER(0) = True
        For J = 1 To 32
            ' The key is built with Str, which adds a leading space for positive numbers, so
            ' column 5 reads key "HFR 5". A missing key gives "True", and the returned string is
            ' converted to Boolean implicitly, so a stored value that is not a Boolean string
            ' raises an error here.
            COLONNE_VISIBLE(J) = GetSetting("DataWh", "ListItem", "HFR" & Str(J), "True")
            MonnaieDataGridView.Columns(J).Visible = COLONNE_VISIBLE(J)
            COLONNES_A_EXPORTER(J) = COLONNE_VISIBLE(J)
        Next J
        ' Each setting index drives a group of controls: the field, its label and, where present,
        ' its lookup button. For example, index 3 hides or shows the country combo, its label,
        ' Button6 and the flag picture together.
        CheckBoxPossession.Visible = COLONNE_VISIBLE(1)
        CheckBoxPercee.Visible = COLONNE_VISIBLE(2)
        PaysComboBox.Visible = COLONNE_VISIBLE(3)
        PaysLabel.Visible = COLONNE_VISIBLE(3)
        Button6.Visible = COLONNE_VISIBLE(3)

        DrapeauPicturebx.Visible = COLONNE_VISIBLE(3)
        Valeur_facialeTextBox.Visible = COLONNE_VISIBLE(4)
        Valeur_facialeLabel.Visible = COLONNE_VISIBLE(4)
        TextBoxParticularite.Visible = COLONNE_VISIBLE(5)
        Label14.Visible = COLONNE_VISIBLE(5)
        AnnéeTextBox.Visible = COLONNE_VISIBLE(6)
        AnnéeLabel.Visible = COLONNE_VISIBLE(6)
        TxtboxDiametre.Visible = COLONNE_VISIBLE(7)
        Label7.Visible = COLONNE_VISIBLE(7)
        ComboSerie.Visible = COLONNE_VISIBLE(8)
        Button4.Visible = COLONNE_VISIBLE(8)
        Label18.Visible = COLONNE_VISIBLE(8)
        ComboBoxCategorie.Visible = COLONNE_VISIBLE(9)
        Label12.Visible = COLONNE_VISIBLE(9)
        Button9.Visible = COLONNE_VISIBLE(9)
        MatièreComboBox.Visible = COLONNE_VISIBLE(10)
        MatièreLabel.Visible = COLONNE_VISIBLE(10)
        Button12.Visible = COLONNE_VISIBLE(10)
        txtboxPoid.Visible = COLONNE_VISIBLE(11)
        Label8.Visible = COLONNE_VISIBLE(11)
        DevisesComboBox.Visible = COLONNE_VISIBLE(12)
        DevisesLabel.Visible = COLONNE_VISIBLE(12)
        Button2.Visible = COLONNE_VISIBLE(12)
        ComboBoxEtat.Visible = COLONNE_VISIBLE(13)
        Label15.Visible = COLONNE_VISIBLE(13)
        Button10.Visible = COLONNE_VISIBLE(13)
        CouleurComboBox.Visible = COLONNE_VISIBLE(14)
        EpoqueLabel.Visible = COLONNE_VISIBLE(14)
        Button11.Visible = COLONNE_VISIBLE(14)
        TextBoxGraveur.Visible = COLONNE_VISIBLE(15)
        Label16.Visible = COLONNE_VISIBLE(15)
        TxtBoxDateAcq.Visible = COLONNE_VISIBLE(16)
        Label13.Visible = COLONNE_VISIBLE(16)
        DateTimePicker1.Visible = COLONNE_VISIBLE(16)
        txtboxNbTirages.Visible = COLONNE_VISIBLE(17)
        Label6.Visible = COLONNE_VISIBLE(17)
        TextBoxClasseur.Visible = COLONNE_VISIBLE(18)
        GroupClasseur.Visible = COLONNE_VISIBLE(18)
        TxtBoxPage.Visible = COLONNE_VISIBLE(19)
        Label9.Visible = COLONNE_VISIBLE(19)
        txtboxRangee.Visible = COLONNE_VISIBLE(20)
        Label10.Visible = COLONNE_VISIBLE(20)
        txtBoxPosition.Visible = COLONNE_VISIBLE(21)
        Label11.Visible = COLONNE_VISIBLE(21)
        LIEN_VISIBLE = COLONNE_VISIBLE(22)
        ' When the link column is hidden, all three link controls are hidden. Otherwise
        ' TextBoxLien still stays hidden, and txtLien is shown with the edit button reset to "+".
        If LIEN_VISIBLE = False Then
            TextBoxLien.Visible = False
            txtLien.Visible = False
            ButtonEditer.Visible = False
        Else
            ButtonEditer.Visible = True
            TextBoxLien.Visible = False
            txtLien.Visible = True
            ButtonEditer.Text = "+"
        End If
        NotesTextBox.Visible = COLONNE_VISIBLE(23)
        NotesLabel.Visible = COLONNE_VISIBLE(23)
        ValeurEstimeeTextBox.Visible = COLONNE_VISIBLE(24)
        PrixAchatTextBox.Visible = COLONNE_VISIBLE(25)
        QuantitéTextBox.Visible = COLONNE_VISIBLE(26)
        CoteNCTextBox.Visible = COLONNE_VISIBLE(27)
        PrixNCTextBox.Visible = COLONNE_VISIBLE(28)
        QuantitéNCTextBox.Visible = COLONNE_VISIBLE(29)
        CoteOtextBox.Visible = COLONNE_VISIBLE(30)
        PrixOTextBox.Visible = COLONNE_VISIBLE(31)
        QuantitéOTextBox.Visible = COLONNE_VISIBLE(32)

        ' Group headers stay visible while any field in their row or column is visible. For
        ' example, Label4 is hidden only when the estimated value, purchase price and quantity
        ' boxes are all hidden, and PrixAchatLabel only when all three price boxes are hidden.
        Label4.Visible = ValeurEstimeeTextBox.Visible Or PrixAchatTextBox.Visible Or QuantitéTextBox.Visible
        Label5.Visible = CoteNCTextBox.Visible Or PrixNCTextBox.Visible Or QuantitéNCTextBox.Visible
        Label17.Visible = CoteOtextBox.Visible Or PrixOTextBox.Visible Or QuantitéOTextBox.Visible
        Valeur_estiméeLabel.Visible = ValeurEstimeeTextBox.Visible Or CoteNCTextBox.Visible Or CoteOtextBox.Visible
        PrixAchatLabel.Visible = PrixAchatTextBox.Visible Or PrixNCTextBox.Visible Or PrixOTextBox.Visible
        Label3.Visible = QuantitéTextBox.Visible Or QuantitéNCTextBox.Visible Or QuantitéOTextBox.Visible

        '---- TRIS DES COLONNES

        Dim POSCOLDG(J) As Integer

        ' POSCOLDG was sized with J, which is 33 after the first loop, so it has indexes 0 to 33.
        ' A missing "POS n" key defaults to Str(n), so an unset column keeps its own index as its
        ' position; key "POS 4" defaults to " 4", which converts to 4.
        For J = 1 To MonnaieDataGridView.ColumnCount - 1
            POSCOLDG(J) = GetSetting("DataWh", "ListItem", "POS" & Str(J), Str(J))
        Next J

        Dim I%
        For I = 1 To MonnaieDataGridView.ColumnCount - 1
            For J = 1 To MonnaieDataGridView.ColumnCount - 1
                If I = POSCOLDG(J) And COLONNE_VISIBLE(J) = True Then
                    MonnaieDataGridView.Columns(J).DisplayIndex = POSCOLDG(J)
                End If
            Next
        Next I

        Dim lar(33) As String
        Dim strColName$
        Dim colNb%
        ' Widths are keyed "LAR-" plus the column name. Val turns the stored text into a number,
        ' so "120" sets a width of 120. Zero, a missing key or non-numeric text leaves the
        ' designer width.
        For J = 0 To MonnaieDataGridView.ColumnCount - 1
            strColName = "LAR-" & MonnaieDataGridView.Columns(J).Name
            colNb = Val(GetSetting("DataWh", "ListItem", strColName, CStr(0)))
            If colNb > 0 Then MonnaieDataGridView.Columns(J).Width = colNb
        Next J
        ' Called after visibility, order and widths are set, with the same position array used
        ' above.
        OrdonnerColonnesMono(POSCOLDG)

    End Sub

    ''' <summary>
    ''' Re-applies the stored settings on demand. Button13_Click_2 also handles this click but does
    ''' nothing.
    ''' </summary>
    Private Sub Button13_Click_1(sender As Object, e As EventArgs) Handles Button13.Click
        initchamp()
    End Sub

    Private Sub ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem1.Click

    End Sub
    ''' <summary>
    ''' Toggles the front image between fitting the box (Zoom) and showing it at natural size
    ''' (AutoSize).
    ''' </summary>
    Private Sub Button14_Click(sender As Object, e As EventArgs)
        If AversPictureBox.SizeMode = PictureBoxSizeMode.Zoom Then
            AversPictureBox.SizeMode = PictureBoxSizeMode.AutoSize
        Else
            AversPictureBox.SizeMode = PictureBoxSizeMode.Zoom
        End If
    End Sub

    ''' <summary>
    ''' The current record is saved before the modal lookup editor opens, so unsaved edits on the
    ''' form are not lost while the list is changed.
    ''' </summary>
    Private Sub PaysToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles PaysToolStripMenuItem1.Click
        SaveEnregistrement()
        Pays.ShowDialog()
    End Sub

    Private Sub DeviseToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles DeviseToolStripMenuItem1.Click, Button2.Click
        SaveEnregistrement()
        Devises.ShowDialog()
    End Sub

    Private Sub MatièreToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles MatièreToolStripMenuItem1.Click, Button12.Click
        SaveEnregistrement()
        Matière.ShowDialog()
    End Sub

    Private Sub CouleurToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles CouleurToolStripMenuItem1.Click, Button11.Click
        SaveEnregistrement()
        Couleur.ShowDialog()
    End Sub

    Private Sub CatégorieToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CatégorieToolStripMenuItem.Click, Button9.Click
        SaveEnregistrement()
        FrmCategorie.ShowDialog()

    End Sub

    Private Sub EtatToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EtatToolStripMenuItem.Click, Button10.Click
        SaveEnregistrement()
        FrmEtat.ShowDialog()

    End Sub

    ''' <summary>
    ''' ControlEvalTropdeFiches returning True stops the handler before anything is saved or opened.
    ''' </summary>
    Private Sub FiltresCumulatifsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FiltresCumulatifsToolStripMenuItem.Click, RechercheMulticritèreToolStripMenuItem.Click

        If ControlEvalTropdeFiches() Then
            Exit Sub
        End If
        SaveEnregistrement()
        Filtres.ShowDialog()

    End Sub

    Private Sub ParChampsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ParChampsToolStripMenuItem.Click, RechercheSimpleToolStripMenuItem.Click
        If ControlEvalTropdeFiches() Then
            Exit Sub
        End If
        SaveEnregistrement()
        FiltreSimples.ShowDialog()
    End Sub

    ''' <summary>
    ''' The same Options form serves three menu items; the tab (0, 1 or 2) is selected before
    ''' ShowDialog so it opens on the matching page.
    ''' </summary>
    Private Sub PersonnaliserToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PersonnaliserToolStripMenuItem.Click
        Options.TabControl1.SelectTab(0)
        Options.ShowDialog()
    End Sub

    Private Sub ParametresToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ParametresToolStripMenuItem.Click
        Options.TabControl1.SelectTab(1)
        Options.ShowDialog()
    End Sub

    Private Sub ValeursParDéfautToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ValeursParDéfautToolStripMenuItem.Click
        Options.TabControl1.SelectTab(2)
        Options.ShowDialog()
    End Sub

    Private Sub Button15_Click(sender As Object, e As EventArgs)
    End Sub

    Private Sub Button4_Click_1(sender As Object, e As EventArgs) Handles Button4.Click

    End Sub

    Private Sub Button3_Click_1(sender As Object, e As EventArgs) Handles Button3.Click

    End Sub

    Private Sub Button8_Click_1(sender As Object, e As EventArgs) Handles Button8.Click

    End Sub

    Private Sub Button7_Click_1(sender As Object, e As EventArgs) Handles Button7.Click

    End Sub

    Private Sub Button13_Click_2(sender As Object, e As EventArgs) Handles Button13.Click

    End Sub

    ''' <summary>
    ''' Unlike the menu handlers, these open the filter dialogs without saving the record or calling
    ''' ControlEvalTropdeFiches first.
    ''' </summary>
    Private Sub Button19_Click(sender As Object, e As EventArgs)
        Filtres.ShowDialog()
    End Sub

    Private Sub Button17_Click(sender As Object, e As EventArgs)
        FiltreSimples.ShowDialog()
    End Sub

    ''' <summary>
    ''' Duplicates the record shown on the form. It first applies two record-count gates, then
    ''' copies the bound control values and adds a new row with a fresh ID. It writes the copied
    ''' values into the new row, saves it and selects it in the grid.
    ''' </summary>
    Private Sub copier_fiche()
        '--- SI COLLEC DE DEMO 
        If (Me.ComboBoxCategorie.Tag = "0") Or (STATUTLICENCE = 1) Then
            If Me.MonnaieTableAdapter.CountDeMonnaie > 60 Then
                Dim BUTTON As String
                ' MsgBox returns a MsgBoxResult that is stored as text in a String, and the vbYes
                ' comparison below converts it back.
                BUTTON = MsgBox(PrintSc("CT n^nt`bf ]'érbchYmepe Xkm hjd\lé^ ao ebe[nf [X ^b_i\f.") & vbNewLine & vbNewLine &
                                    PrintSc("Gbmk aocXn^n d\gl^ hjd\lZpjfa, nhqt [Xn^v bZ[]mas cT n^nt`bf \kng_èl^ `peg d^ jpdUj^ `f ]\[aat \fl bhm``amé.") & vbNewLine & vbNewLine &
                                    PrintSc("Jbma]jkXr-okvj T[aau\e dZ rfifahj df`heèpf dTagpfeTfm ?"), vbYesNo, PrintSc("MXjlepe W'énZhvXgahj"))
                If BUTTON = vbYes Then Commander.ShowDialog()
                Call Proposition_Suppression_CollecDemo()
                Exit Sub
            End If
        End If

        ' With no rows in the grid there is no current record to copy.
        If MonnaieDataGridView.RowCount < 1 Then
            MsgBox("Aucune fiche à copier")
        Else

            ' Index 0 keeps the old ID but is never written back, because the new row gets a fresh
            ' ID. Indexes 1 to 31 map one-to-one to the fields restored after AddNew.
            Dim COPIE_FICHE(MonnaieDataGridView.Columns.Count + 3) As String
            ' Only TABPIC(0) and TABBOOL(1) and (2) are used.
            Dim TABPIC(3) As Image
            Dim TABBOOL(2) As Boolean

            COPIE_FICHE(0) = Me.IDTextBox.Text
            COPIE_FICHE(1) = Me.PaysComboBox.Text
            COPIE_FICHE(2) = Me.DevisesComboBox.Text
            COPIE_FICHE(3) = Me.Valeur_facialeTextBox.Text
            COPIE_FICHE(4) = Me.AnnéeTextBox.Text
            COPIE_FICHE(5) = Me.ValeurEstimeeTextBox.Text
            COPIE_FICHE(6) = Me.MatièreComboBox.Text
            COPIE_FICHE(7) = Me.CouleurComboBox.Text
            COPIE_FICHE(8) = Me.NotesTextBox.Text
            COPIE_FICHE(9) = Me.QuantitéTextBox.Text
            COPIE_FICHE(10) = Me.txtboxNbTirages.Text
            COPIE_FICHE(11) = Me.TxtboxDiametre.Text
            COPIE_FICHE(12) = Me.txtboxPoid.Text
            COPIE_FICHE(13) = Me.TextBoxClasseur.Text
            COPIE_FICHE(14) = Me.TxtBoxPage.Text
            COPIE_FICHE(15) = Me.txtboxRangee.Text
            COPIE_FICHE(16) = Me.txtBoxPosition.Text
            COPIE_FICHE(17) = Me.ComboBoxCategorie.Text
            COPIE_FICHE(18) = Me.TxtBoxDateAcq.Text
            COPIE_FICHE(19) = Me.TextBoxParticularite.Text
            COPIE_FICHE(20) = Me.ComboBoxEtat.Text
            COPIE_FICHE(21) = Me.TextBoxGraveur.Text
            COPIE_FICHE(22) = Me.TextBoxCollecCourante.Text
            COPIE_FICHE(23) = Me.QuantitéNCTextBox.Text
            COPIE_FICHE(24) = Me.QuantitéOTextBox.Text
            COPIE_FICHE(25) = Me.PrixNCTextBox.Text
            COPIE_FICHE(26) = Me.PrixOTextBox.Text
            COPIE_FICHE(27) = Me.CoteNCTextBox.Text
            COPIE_FICHE(28) = Me.CoteOtextBox.Text
            COPIE_FICHE(29) = Me.PrixAchatTextBox.Text
            COPIE_FICHE(30) = Me.ComboSerie.Text

            ' The link box is made visible just long enough to read its text, then restored, so
            ' the form's look is unchanged.
            Dim oldvis As Boolean = TextBoxLien.Visible
            TextBoxLien.Visible = True
            COPIE_FICHE(31) = Me.TextBoxLien.Text
            TextBoxLien.Visible = oldvis

            ' Only the Image reference is kept; the new row's picture box is later given this same
            ' object.
            TABPIC(0) = Me.AversPictureBox.Image

            TABBOOL(1) = Me.CheckBoxPossession.Checked
            TABBOOL(2) = Me.CheckBoxPercee.Checked

            '' controle combien la collec a t'elle de fiche

            If STATUTLICENCE = 3 Then
                ' With STATUTLICENCE 3, once the table or the grid passes 109 records, the copy
                ' goes on only if VCOMP is set or vval() returns True. Otherwise Showmsgpi runs
                ' and nothing is added.
                If (Me.MonnaieTableAdapter.CountDeMonnaie > 109) Or (Me.MonnaieDataGridView.RowCount > 109) Then
                    If Not VCOMP Then
                        If Not vval() Then
                            Call Showmsgpi()
                            Exit Sub
                        End If
                    End If
                End If
            End If

            ' The grid is sorted ascending on the Num column before the new row is added.
            MonnaieDataGridView.Sort(Num, ComponentModel.ListSortDirection.Ascending)

            ' FLAG_SUP_ADD is raised only around AddNew and lowered right after it.
            FLAG_SUP_ADD = True

            ' AddNew moves the binding to a new empty row, so every control write after this point
            ' goes into the new record, not the copied one.
            Me.MonnaieBindingSource.AddNew()
            Dim NUMSEQ As Integer
            FLAG_SUP_ADD = False
            ' The new ID is the collection's highest sequence plus one, and the sequence is stored
            ' before the row is saved. With a maximum of 41, the sequence becomes 42 and the new
            ' record gets ID 42. The sequence stays advanced even if the later Update fails.
            NUMSEQ = Me.SequenceTableAdapter.MaxSeq(NOM_COLLEC_COURANTE).Value

            Me.SequenceTableAdapter.MettreAJourSequence(NUMSEQ + 1, NOM_COLLEC_COURANTE)

            Me.IDTextBox.Text = NUMSEQ + 1

            ' The fields are cleared first, then the copied values are written, so the blanking
            ' cannot overwrite them.
            InitChampsABlanc()

            Me.PaysComboBox.Text = COPIE_FICHE(1)
            Me.DevisesComboBox.Text = COPIE_FICHE(2)
            Me.Valeur_facialeTextBox.Text = COPIE_FICHE(3)
            Me.AnnéeTextBox.Text = COPIE_FICHE(4)
            Me.ValeurEstimeeTextBox.Text = COPIE_FICHE(5)
            Me.MatièreComboBox.Text = COPIE_FICHE(6)
            Me.CouleurComboBox.Text = COPIE_FICHE(7)
            Me.NotesTextBox.Text = COPIE_FICHE(8)
            Me.QuantitéTextBox.Text = COPIE_FICHE(9)
            Me.txtboxNbTirages.Text = COPIE_FICHE(10)
            Me.TxtboxDiametre.Text = COPIE_FICHE(11)
            Me.txtboxPoid.Text = COPIE_FICHE(12)
            Me.TextBoxClasseur.Text = COPIE_FICHE(13)
            Me.TxtBoxPage.Text = COPIE_FICHE(14)
            Me.txtboxRangee.Text = COPIE_FICHE(15)
            Me.txtBoxPosition.Text = COPIE_FICHE(16)
            Me.ComboBoxCategorie.Text = COPIE_FICHE(17)
            Me.TxtBoxDateAcq.Text = COPIE_FICHE(18)
            Me.TextBoxParticularite.Text = COPIE_FICHE(19)
            Me.ComboBoxEtat.Text = COPIE_FICHE(20)
            Me.TextBoxGraveur.Text = COPIE_FICHE(21)
            Me.AversPictureBox.Image = TABPIC(0)
            Me.TextBoxCollecCourante.Text = COPIE_FICHE(22)
            Me.QuantitéNCTextBox.Text = COPIE_FICHE(23)
            Me.QuantitéOTextBox.Text = COPIE_FICHE(24)
            Me.PrixNCTextBox.Text = COPIE_FICHE(25)
            Me.PrixOTextBox.Text = COPIE_FICHE(26)
            Me.CoteNCTextBox.Text = COPIE_FICHE(27)
            Me.CoteOtextBox.Text = COPIE_FICHE(28)
            Me.PrixAchatTextBox.Text = COPIE_FICHE(29)
            Me.ComboSerie.Text = COPIE_FICHE(30)
            Me.TextBoxLien.Text = COPIE_FICHE(31)

            ' Both CheckState and Checked are set so the control shows the copied state either
            ' way.
            If TABBOOL(1) Then
                Me.CheckBoxPossession.CheckState = CheckState.Checked
                Me.CheckBoxPossession.Checked = True
            Else
                Me.CheckBoxPossession.CheckState = CheckState.Unchecked
                Me.CheckBoxPossession.Checked = False
            End If
            If TABBOOL(2) Then
                Me.CheckBoxPercee.CheckState = CheckState.Checked
                Me.CheckBoxPercee.Checked = True
            Else
                Me.CheckBoxPercee.CheckState = CheckState.Unchecked
                Me.CheckBoxPercee.Checked = False
            End If

            ' Validate pushes control edits into the binding, EndEdit commits the row to the
            ' DataTable, and Update writes it to the database. maj_total runs only if Update
            ' succeeds. An error is shown instead of the success message.
            Try
                Me.Validate()
                Me.MonnaieBindingSource.EndEdit()
                Me.MonnaieTableAdapter.Update(Me.MonnaieDBDataSet.Monnaie)
                Call maj_total()
            Catch ex As Exception
                MsgBox("La duplication a échoué : " & ex.Message, MsgBoxStyle.Exclamation, Text)
                Exit Sub
            End Try

            ' After a successful save, the selection moves to the first cell of the current row,
            ' which is the newly added record.
            MonnaieDataGridView.ClearSelection()
            MonnaieDataGridView.CurrentRow.Cells(0).Selected = True

            MsgBox("1 ligne dupliquée avec succès")

        End If

    End Sub

    ''' <summary>
    ''' The toolbar button runs the multi-record copy rather than copier_fiche.
    ''' </summary>
    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        copier_fiche_multiple()
    End Sub
End Class
