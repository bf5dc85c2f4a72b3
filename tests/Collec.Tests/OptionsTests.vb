Imports System.Drawing
Imports System.Windows.Forms

' The Options dialog, opened on each tab by its menu item, applied to the main form.
<Collection("ui")>
Public Class OptionsTests

    ' Sets the tab that the dialog opened on, as a user would, then OK.
    Private Shared Function Regler(form As Form) As Boolean
        ' Each menu item opens the dialog on a different tab: 0 customising, 1 parameters, 2
        ' default values, 3 labels, 4 filters and colours.
        Dim o As Collec.Options = TryCast(form, Collec.Options)
        If o Is Nothing Then Return Click(form, "OK")
        Select Case o.TabControl1.SelectedIndex
            Case 0
                ' Unticking item 4 hides grid column 5 and the particularity field, and it is
                ' saved as HFR 5 = "False".
                o.ListeColonnes.SetItemChecked(4, False)
                ' The symbol appears in the value label as "Cote ($)" and is saved as SDEV.
                o.TextBoxDevise.Text = "$"
                ' "Blanc" gives the picture box a white background.
                o.ComboFondImage.SelectedItem = "Blanc"
            Case 1
                ' This sets AUTORISER_DRAG on the main form; the title is saved as TIT.
                o.CheckBoxDeplacer.Checked = True
                o.TextBoxTitre.Text = "Mes timbres"
            Case 2
                ' These defaults show up on the next record typed in by hand: country Suisse (PD),
                ' quantity 3 (NBND), and an empty acquisition date because today's date is
                ' switched off.
                o.ComboDefaut(0).SelectedItem = "Suisse"
                o.NombresDefaut(0).Value = 3
                o.CheckBoxDateDuJour.Checked = False
            Case 3
                ' The first custom label replaces Label12 and the header of the Categorie column,
                ' and it is saved as LIB1.
                o.TextBoxLibelles(0).Text = "Conservation"
            Case 4
                ' Theme index 5 is saved as NTH; the first colour button carries its colour as an
                ' ARGB string in Tag, and ticking its box saves CCO1 = "1" and turns the main form
                ' Navy.
                o.ComboTheme.SelectedIndex = 5
                o.ButtonCouleurs(0).Tag = Color.Navy.ToArgb().ToString
                o.CheckBoxCouleurs(0).Checked = True
        End Select
        Return Click(form, "OK")
    End Function

    <Fact>
    Public Sub EachTabReachesTheMainFormAndTheNextRecord()
        Preparer()
        RunUi(Sub()
                  Dim f As Collec.Accueil = Start()
                  f.PersonnaliserToolStripMenuItem.PerformClick()
                  Assert.False(f.MonnaieDataGridView.Columns(5).Visible)
                  Assert.False(f.TextBoxParticularite.Visible)
                  Assert.Equal("Cote ($)", f.Valeur_estiméeLabel.Text)
                  Assert.Equal(Color.White.ToArgb(), f.AversPictureBox.BackColor.ToArgb())
                  f.ParametresToolStripMenuItem.PerformClick()
                  Assert.True(f.AUTORISER_DRAG)
                  f.ValeursParDéfautToolStripMenuItem.PerformClick()
                  ' A new record typed in by hand is where the default values from the previous
                  ' tab can be seen.
                  f.SaisirManuellementToolStripMenuItem.PerformClick()
                  Assert.Equal("Suisse", f.PaysComboBox.Text)
                  Assert.Equal("3", f.QuantitéTextBox.Text)
                  Assert.Equal("", f.TxtBoxDateAcq.Text)
                  f.LibéllésPersonnalisésToolStripMenuItem.PerformClick()
                  Assert.Equal("Conservation", f.Label12.Text)
                  Assert.Equal("Conservation", f.MonnaieDataGridView.Columns("Categorie").HeaderText)
                  f.FiltresParDéfautToolStripMenuItem.PerformClick()
                  Assert.Equal(Color.Navy.ToArgb(), f.BackColor.ToArgb())
                  f.Close()
              End Sub, AddressOf Regler)
        ' Each pair is a setting key and the value it must hold in the "DataWh"/"ListItem"
        ' settings after OK.
        For Each attendu In {({"HFR 5", "False"}), ({"SDEV", "$"}), ({"TIT", "Mes timbres"}), ({"PD", "Suisse"}), ({"NBND", "3"}), ({"LIB1", "Conservation"}), ({"NTH", "5"}), ({"CCO1", "1"})}
            Assert.Equal(attendu(1), GetSetting("DataWh", "ListItem", attendu(0), ""))
        Next
    End Sub

    <Fact>
    Public Sub EmptySymbolIsRefusedAndEmptyLabelBringsTheDefaultBack()
        Preparer()
        ' A label saved beforehand lets the test check first that it is loaded at start-up, then
        ' that clearing it restores "Statut".
        SaveSetting("DataWh", "ListItem", "LIB1", "Conservation")
        Dim messages As New List(Of String)
        RunUi(Sub()
                  Dim f As Collec.Accueil = Start()
                  Assert.Equal("Conservation", f.Label12.Text)
                  f.LibéllésPersonnalisésToolStripMenuItem.PerformClick()
                  Assert.Equal("Statut", f.Label12.Text)
                  Assert.Equal("€", f.SYMBOLE_DEVISE)
                  f.Close()
              End Sub,
              Function(form)
                  Dim o As Collec.Options = TryCast(form, Collec.Options)
                  If o Is Nothing Then
                      messages.Add(form.Text)
                      Return Click(form, "OK")
                  End If
                  ' A blank symbol makes OK show one refusal message and leaves the dialog open,
                  ' so the fields can be set again before the final OK.
                  o.TextBoxDevise.Text = " "
                  o.ButtonOK.PerformClick()
                  ' Setting "€" back means SYMBOLE_DEVISE is expected to be "€" after the final
                  ' OK, while the empty label brings back the default.
                  o.TextBoxDevise.Text = "€"
                  o.TextBoxLibelles(0).Text = ""
                  Return Click(form, "OK")
              End Function)
        ' The only message is the refusal of the blank symbol; clearing a label produces none.
        Assert.Single(messages)
    End Sub
End Class
