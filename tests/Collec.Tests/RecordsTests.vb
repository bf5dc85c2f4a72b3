Imports System.Windows.Forms

' The jobs on a record, from the main form's menus, toolbar, grid and keys.
<Collection("ui")>
Public Class RecordsTests

    Private Shared Function Lignes(f As Collec.Accueil) As Integer
        Return f.MonnaieDataGridView.Rows.Cast(Of DataGridViewRow).Count(Function(r) Not r.IsNewRow)
    End Function

    ' Answers Yes to the confirmations and OK to the messages.
    Private Shared Function Oui(form As Form) As Boolean
        Return Click(form, "Yes", "Oui", "OK")
    End Function

    <Fact>
    Public Sub CreateEditAndSaveARecord()
        Preparer(2)
        RunUi(Sub()
                  Dim f As Collec.Accueil = Start()
                  f.SaisirManuellementToolStripMenuItem.PerformClick()
                  Assert.Equal("3", f.IDTextBox.Text)
                  Assert.Equal("1", f.QuantitéTextBox.Text)
                  Saisir(f.TextBoxParticularite, "Marianne")
                  Saisir(f.PaysComboBox, "Italie")
                  f.EnregistrerToolStripMenuItem.PerformClick()
                  Assert.Equal(3, Lignes(f))
                  f.Close()
              End Sub, AddressOf Oui)
        Assert.Equal(1L, CLng(Valeur("SELECT COUNT(*) FROM Monnaie WHERE Seq = 3 AND Particularite = 'Marianne'")))
        ' A new country typed in the record joins the list of countries.
        Assert.Equal(1L, CLng(Valeur("SELECT COUNT(*) FROM Pays WHERE Pays = 'Italie'")))
        Assert.Equal(3L, CLng(Valeur("SELECT Seq FROM Sequence WHERE COL_TYPE = 'Collection Demo'")))
    End Sub

    <Fact>
    Public Sub DeleteWithTheKeyAndDuplicateFromTheToolbar()
        Preparer(3)
        RunUi(Sub()
                  Dim f As Collec.Accueil = Start()
                  f.NaviguerVersFiche(2)
                  f.MonnaieDataGridView.CurrentRow.Selected = True
                  f.ToolStripButton1.PerformClick()
                  Assert.Equal(4, Lignes(f))
                  f.NaviguerVersFiche(1)
                  f.MonnaieDataGridView.ClearSelection()
                  f.MonnaieDataGridView.CurrentRow.Selected = True
                  Appeler(f, "MonnaieDataGridView_KeyDown", f.MonnaieDataGridView, New KeyEventArgs(Keys.Delete))
                  Assert.Equal(3, Lignes(f))
                  f.Close()
              End Sub, AddressOf Oui)
        Assert.Equal({2, 3, 4}, Numeros("Collection Demo"))
        Assert.Equal("Timbre 2", Valeur("SELECT Particularite FROM Monnaie WHERE Seq = 4"))
    End Sub

    <Fact>
    Public Sub TransferRenumberOneAndRenumberAll()
        Preparer(4)
        Ajouter("Autre", 1, 2)
        RunUi(Sub()
                  Dim f As Collec.Accueil = Start()
                  f.NaviguerVersFiche(2)
                  f.MonnaieDataGridView.CurrentRow.Selected = True
                  f.TransfererTSMenu.PerformClick()
                  Assert.Equal({1, 3, 4}, Numeros("Collection Demo"))
                  Assert.Equal({1, 2, 3}, Numeros("Autre"))
                  ' Number 4 becomes 1: the others move up by one.
                  f.NaviguerVersFiche(4)
                  f.DeplacerTSMenu.PerformClick()
                  Assert.Equal("Timbre 4", Valeur("SELECT Particularite FROM Monnaie WHERE COL_TYPE = 'Collection Demo' AND Seq = 1"))
                  Assert.Equal("Timbre 1", Valeur("SELECT Particularite FROM Monnaie WHERE COL_TYPE = 'Collection Demo' AND Seq = 2"))
                  f.ToolStripMenuItem10.PerformClick()
                  Assert.Equal({1, 2, 3}, Numeros("Collection Demo"))
                  Assert.Equal("Timbre 3", Valeur("SELECT Particularite FROM Monnaie WHERE COL_TYPE = 'Collection Demo' AND Seq = 3"))
                  f.Close()
              End Sub,
              Function(form)
                  If TypeOf form Is Collec.CopierVersAutreBiblio Then
                      CType(form, Collec.CopierVersAutreBiblio).ListeCollections.SelectedItem = "Autre"
                      Return Click(form, "OK")
                  End If
                  If TypeOf form Is Collec.RenumFiche Then
                      CType(form, Collec.RenumFiche).NumeroNouveau.Value = 1
                      Return Click(form, "OK")
                  End If
                  Return Oui(form)
              End Function)
        Assert.Equal(3L, CLng(Valeur("SELECT Seq FROM Sequence WHERE COL_TYPE = 'Collection Demo'")))
    End Sub

    <Fact>
    Public Sub GridRightClickSelectsTheRowAndOpensItsMenu()
        Preparer(3)
        RunUi(Sub()
                  Dim f As Collec.Accueil = Start()
                  Appeler(f, "MonnaieDataGridView_MouseDown", f.MonnaieDataGridView, New MouseEventArgs(MouseButtons.Right, 1, 30, 60, 0))
                  Appeler(f, "MonnaieDataGridView_CellMouseClick", f.MonnaieDataGridView, New DataGridViewCellMouseEventArgs(1, 2, 30, 60, New MouseEventArgs(MouseButtons.Right, 1, 30, 60, 0)))
                  Assert.True(f.ContextMenuStrip2.Visible)
                  Assert.Equal(2, f.MonnaieDataGridView.CurrentRow.Index)
                  Assert.True(f.DeplacerTSMenu.Enabled)
                  f.ContextMenuStrip2.Close()
                  f.Close()
              End Sub)
    End Sub

    <Fact>
    Public Sub GridWarnsThatItIsReadOnly()
        Preparer(1)
        Dim opened As List(Of String) = RunUi(
            Sub()
                Dim f As Collec.Accueil = Start()
                Appeler(f, "MonnaieDataGridView_KeyPress", f.MonnaieDataGridView, New KeyPressEventArgs("a"c))
                f.Close()
            End Sub, AddressOf Oui)
        Assert.Single(opened)
    End Sub

    <Fact>
    Public Sub RepairRemovesEmptyRecordsAndRenumbersDuplicates()
        Preparer(3)
        Ajouter("Collection Demo", 2, 2)
        Valeur("INSERT INTO Monnaie (COL_TYPE) VALUES ('Collection Demo')")
        RunUi(Sub()
                  Dim f As Collec.Accueil = Start()
                  Assert.True(f.Presence_Lignes_Vides())
                  Assert.True(f.Presence_Doublons())
                  f.Suppression_Lignes_vides()
                  f.Suppression_Doublons()
                  Assert.False(f.Presence_Lignes_Vides())
                  Assert.False(f.Presence_Doublons())
                  f.Close()
              End Sub, AddressOf Oui)
        Assert.Equal({1, 2, 3, 4, 5}, Numeros("Collection Demo"))
        Assert.Equal(5L, CLng(Valeur("SELECT Seq FROM Sequence WHERE COL_TYPE = 'Collection Demo'")))
    End Sub

    <Fact>
    Public Sub FreemiumLimitRefusesTheSixtySecondRecord()
        Preparer(61)
        Dim opened As List(Of String) = RunUi(
            Sub()
                Dim f As Collec.Accueil = Start()
                f.STATUTLICENCE = 1
                f.SaisirManuellementToolStripMenuItem.PerformClick()
                Assert.Equal(61, Lignes(f))
                f.Close()
            End Sub,
            Function(form) Click(form, "No", "Non", "OK"))
        Assert.Equal(61L, CLng(Valeur("SELECT COUNT(*) FROM Monnaie")))
        Assert.NotEmpty(opened)
    End Sub
End Class
