' The settings that the program reads at its start, edited and applied at once: what the main
' form shows (tab 0), the program's settings (1), the values of a new record (2), the custom
' labels (3), the theme and its colours (4).
Public Class Options
    Inherits System.Windows.Forms.Form

    Friend TabControl1 As New TabControl()
    Friend ListeColonnes As New CheckedListBox()
    Friend ComboModeImage As New ComboBox()
    Friend CheckBoxBordure As New CheckBox()
    Friend ComboFondImage As New ComboBox()
    Friend TextBoxDevise As New TextBox()
    Friend CheckBoxDeplacer As New CheckBox()
    Friend TextBoxTitre As New TextBox()
    Friend CheckBoxChoixSite As New CheckBox()
    Friend WithEvents ButtonDossier As New Button()
    ''' <summary>
    ''' The control arrays hold 4, 3, 8 and 9 items (upper bounds 3, 2, 7 and 8) and stay Nothing
    ''' until the constructor fills them. Load and OK walk them with the same indexes.
    ''' </summary>
    Friend ComboDefaut(3) As ComboBox
    Friend CheckBoxDateDuJour As New CheckBox()
    Friend NombresDefaut(2) As NumericUpDown
    Friend TextBoxLibelles(7) As TextBox
    Friend ComboTheme As New ComboBox()
    Friend CheckBoxCouleurs(8) As CheckBox
    Friend ButtonCouleurs(8) As Button
    Friend CheckBoxImageFond As New CheckBox()
    Friend TextBoxImageFond As New TextBox()
    Friend WithEvents ButtonOK As New Button()
    Friend WithEvents ButtonAnnuler As New Button()

    ''' <summary>
    ''' These are the only values that the image background combo accepts on Load. Any other stored
    ''' value falls back to "Noir".
    ''' </summary>
    Private Shared ReadOnly FondsImage() As String = {"Noir", "Blanc", "Gris", "Transparent"}
    ''' <summary>
    ''' The keys follow the order of ComboDefaut and of the defaults array on Load, so index i of
    ''' one matches index i of the other. ClesNombres likewise follows NombresDefaut.
    ''' </summary>
    Private Shared ReadOnly ClesDefaut() As String = {"PD", "DD", "CD", "ED"}
    Private Shared ReadOnly ClesNombres() As String = {"NBND", "NBNCD", "NBOD"}
    ''' <summary>
    ''' This is the first item of each default combo. OK saves it, or an empty choice, as "None". On
    ''' Load a stored "None" matches no table row, so AUCUNE is selected again.
    ''' </summary>
    Private Const AUCUNE As String = "(aucune)"

    Public Sub New()
        MiseEnPage(Me, "Options", 520, 460)
        TabControl1.SetBounds(0, 0, 520, 416)

        Dim page As TabPage = Onglet("Personnaliser")
        Champ(page, "Colonnes et champs affichés :", ListeColonnes, 0, 300, 200)
        ListeColonnes.CheckOnClick = True
        ComboModeImage.DropDownStyle = ComboBoxStyle.DropDownList
        ComboModeImage.Items.AddRange(New Object() {"Taille réelle", "Ajustée au cadre"})
        Champ(page, "Affichage de l'image :", ComboModeImage, 1, 220)
        CheckBoxBordure.Text = "Bordure autour de l'image"
        Champ(page, "", CheckBoxBordure, 2, 220)
        ComboFondImage.DropDownStyle = ComboBoxStyle.DropDownList
        ComboFondImage.Items.AddRange(FondsImage)
        Champ(page, "Fond de l'image :", ComboFondImage, 3, 220)
        Champ(page, "Symbole monétaire :", TextBoxDevise, 4, 60)

        page = Onglet("Paramètres")
        CheckBoxDeplacer.Text = "Déplacer et redimensionner les champs de la fiche"
        Champ(page, "", CheckBoxDeplacer, 0, 330)
        Champ(page, "Titre des impressions :", TextBoxTitre, 1, 330)
        CheckBoxChoixSite.Text = "Demander le site à l'import depuis Internet"
        Champ(page, "", CheckBoxChoixSite, 2, 330)
        ButtonDossier.Text = "Dossier de la base de données..."
        Champ(page, "", ButtonDossier, 3, 220)

        page = Onglet("Valeurs par défaut")
        Dim libellesDefaut() As String = {"Pays :", "Mode d'impression :", "Statut :", "Qualité :"}
        For i As Integer = 0 To 3
            ComboDefaut(i) = New ComboBox() With {.DropDownStyle = ComboBoxStyle.DropDownList}
            Champ(page, libellesDefaut(i), ComboDefaut(i), i, 220)
        Next
        CheckBoxDateDuJour.Text = "Date d'acquisition du jour"
        Champ(page, "", CheckBoxDateDuJour, 4, 220)
        Dim libellesNombres() As String = {"Quantité neuf :", "Quantité neuf char. :", "Quantité oblitéré :"}
        For i As Integer = 0 To 2
            NombresDefaut(i) = New NumericUpDown() With {.Minimum = 0, .Maximum = 9999}
            Champ(page, libellesNombres(i), NombresDefaut(i), 5 + i, 80)
        Next

        page = Onglet("Libéllés personnalisés")
        Dim libelles() As String = {"Statut", "Type de poste", "Date acquisition", "Désignation", "Qualité", "Thème", "Auteur", "Dentelure"}
        For i As Integer = 0 To 7
            TextBoxLibelles(i) = New TextBox() With {.MaxLength = 30}
            Champ(page, libelles(i) & " :", TextBoxLibelles(i), i, 220)
        Next

        page = Onglet("Thèmes / Couleurs")
        ComboTheme.DropDownStyle = ComboBoxStyle.DropDownList
        For i As Integer = 0 To 7
            ComboTheme.Items.Add("Thème " & i)
        Next
        Champ(page, "Thème :", ComboTheme, 0, 150)
        Dim couleurs() As String = {"Fond", "Titres", "Fond des champs", "Texte des champs", "Fond des lignes 1", "Texte des lignes 1", "Fond des lignes 2", "Texte des lignes 2", "Grille"}
        For i As Integer = 0 To 8
            CheckBoxCouleurs(i) = New CheckBox() With {.Text = couleurs(i), .Width = 160}
            ButtonCouleurs(i) = New Button() With {.Text = "Couleur...", .Width = 90}
            ' The pairs sit in two columns 260 px apart and rows 28 px apart: i Mod 2 picks the
            ' column and i \ 2 the row. Colour 8 lands in the left column of row 4, at y = 40 +
            ' 112 = 152, above the background image line at y = 190. Each button sits 2 px higher
            ' than its check box.
            CheckBoxCouleurs(i).Location = New Point(10 + 260 * (i Mod 2), 40 + 28 * (i \ 2))
            ButtonCouleurs(i).Location = New Point(170 + 260 * (i Mod 2), 38 + 28 * (i \ 2))
            ' All nine colour buttons share ButtonCouleur_Click, which finds the matching check
            ' box from the button's index.
            AddHandler ButtonCouleurs(i).Click, AddressOf ButtonCouleur_Click
            page.Controls.AddRange(New Control() {CheckBoxCouleurs(i), ButtonCouleurs(i)})
        Next
        CheckBoxImageFond.Text = "Image de fond :"
        CheckBoxImageFond.SetBounds(10, 190, 130, 22)
        TextBoxImageFond.SetBounds(140, 190, 350, 22)
        page.Controls.AddRange(New Control() {CheckBoxImageFond, TextBoxImageFond})

        Controls.Add(TabControl1)
        BoutonsOKAnnuler(Me, ButtonOK, ButtonAnnuler, 424)
        ' With no AcceptButton set, pressing Enter in a field does not run ButtonOK_Click, which
        ' saves every setting.
        AcceptButton = Nothing
    End Sub

    Private Function Onglet(titre As String) As TabPage
        Dim page As New TabPage(titre)
        TabControl1.TabPages.Add(page)
        Return page
    End Function

    ' A field on a line of the tab, under its label; a tab that opens with the list of columns has
    ' its other lines below it.
    Private Shared Sub Champ(page As TabPage, libelle As String, c As Control, ligne As Integer, largeur As Integer, Optional hauteur As Integer = 0)
        Dim y As Integer = 12 + 32 * ligne + If(ligne > 0 AndAlso page.Text = "Personnaliser", 190, 0)
        If libelle <> "" Then page.Controls.Add(New Label() With {.Text = libelle, .Location = New Point(10, y + 3), .AutoSize = True})
        ' A height of 0 keeps the control's own height; only the column list passes a height.
        c.SetBounds(180, y, largeur, If(hauteur > 0, hauteur, c.Height))
        page.Controls.Add(c)
    End Sub

    ''' <summary>
    ''' Reads from the VB registry settings store, under the same application and section names that
    ''' every SaveSetting in this form writes. The default is returned when the key is missing.
    ''' </summary>
    Private Shared Function Reglage(cle As String, defaut As String) As String
        Return GetSetting("DataWh", "ListItem", cle, defaut)
    End Function

    Private Sub Options_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        Dim f As Accueil = Accueil
        ListeColonnes.Items.Clear()
        For j As Integer = 1 To 32
            ' The items follow grid columns 1 to 32, leaving out column 0, so item j - 1 stands
            ' for column j. A missing key means the column is shown. Str puts a leading space
            ' before a positive number, so the key is "HFR 1" and not "HFR1"; OK builds the key
            ' the same way.
            ListeColonnes.Items.Add(f.MonnaieDataGridView.Columns(j).HeaderText, CBool(Reglage("HFR" & Str(j), "True")))
        Next
        ' Only "0" selects the first mode; any other stored value selects the second.
        ComboModeImage.SelectedIndex = If(f.MODE_AFFICHAGE_IMAGE = "0", 0, 1)
        CheckBoxBordure.Checked = f.AFFICHAGE_BORDURE_IMAGE = "True"
        ComboFondImage.SelectedItem = If(FondsImage.Contains(f.BACK_COULEUR_IMAGE), f.BACK_COULEUR_IMAGE, "Noir")
        TextBoxDevise.Text = f.SYMBOLE_DEVISE
        CheckBoxDeplacer.Checked = f.AUTORISER_DRAG
        TextBoxTitre.Text = Reglage("TIT", f.NOM_COLLEC_COURANTE)
        ' The box is checked when the stored value is "0", and OK writes "0" for a checked box, so
        ' the two agree. A missing key also gives a checked box.
        CheckBoxChoixSite.Checked = Reglage("MF", "0") = "0"
        ' The four tables, the four current defaults and the four combos share their indexes. Each
        ' combo lists AUCUNE, then column 1 of every row of its table.
        Dim listes() As DataTable = {f.MonnaieDBDataSet.Pays, f.MonnaieDBDataSet.Devises, f.MonnaieDBDataSet.Categorie, f.MonnaieDBDataSet.Etat}
        Dim defauts() As String = {f.PAYS_DEFAUT, f.DEVISE_DEFAUT, f.CATEGORIE_DEFAUT, f.ETAT_DEFAUT}
        For i As Integer = 0 To 3
            ComboDefaut(i).Items.Clear()
            ComboDefaut(i).Items.Add(AUCUNE)
            For Each ligne As DataRow In listes(i).Rows
                ComboDefaut(i).Items.Add(ligne(1).ToString)
            Next
            ' A stored default that is no longer in the table selects AUCUNE.
            ComboDefaut(i).SelectedItem = If(ComboDefaut(i).Items.Contains(defauts(i)), defauts(i), AUCUNE)
        Next
        CheckBoxDateDuJour.Checked = f.DATE_DEFAUT = "O"
        Dim nombres() As String = {f.NB_NEUF_DEFAUT, f.NB_NEUF_CHAR_DEFAUT, f.NB_OBLITERE_DEFAUT}
        For i As Integer = 0 To 2
            ' Val reads the leading number and gives 0 for text, and the result is held to the
            ' control's range. For example, "-3" gives 0, "12000" gives 9999 and "abc" gives 0.
            NombresDefaut(i).Value = Math.Min(9999, Math.Max(0, Val(nombres(i))))
        Next
        Dim libelles() As String = {f.LIBELLE_STATUT, f.LIBELLE_EPOQUE, f.LIBELLE_DATEACQUISITION, f.LIBELLE_DESIGNATION, f.LIBELLE_QUALITE, f.LIBELLE_THEME, f.LIBELLE_GRAVEUR, f.LIBELLE_POID}
        For i As Integer = 0 To 7
            TextBoxLibelles(i).Text = libelles(i)
        Next
        ' A stored theme number outside 0 to 7 shows theme 2.
        ComboTheme.SelectedIndex = If(f.NUMERO_THEME >= 0 AndAlso f.NUMERO_THEME <= 7, f.NUMERO_THEME, 2)
        For i As Integer = 0 To 8
            CheckBoxCouleurs(i).Checked = f.CHECK_COULEUR(i + 1)
            ' The indexes shift by one: slots 1 to 9 of the main form's arrays go to buttons 0 to
            ' 8. The Tag keeps the stored string itself, which OK saves back unchanged unless a
            ' new colour is picked.
            ButtonCouleurs(i).Tag = f.CCOULEUR(i + 1)
            ' A stored ARGB integer paints the button: "-16777216" gives opaque black and "0"
            ' gives transparent black. An empty or non-numeric string, for which Val gives 0 and
            ' which is not "0", shows the default control colour instead.
            ButtonCouleurs(i).BackColor = If(Val(f.CCOULEUR(i + 1)) <> 0 OrElse f.CCOULEUR(i + 1) = "0", Color.FromArgb(CInt(Val(f.CCOULEUR(i + 1)))), SystemColors.Control)
        Next
        CheckBoxImageFond.Checked = f.USE_IMAGE_FOND
        TextBoxImageFond.Text = f.IMAGE_FOND
    End Sub

    Private Sub ButtonCouleur_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim bouton As Button = CType(sender, Button)
        ' The dialog opens on the button's current colour; on Cancel nothing changes.
        Using dialogue As New ColorDialog() With {.Color = bouton.BackColor}
            If dialogue.ShowDialog(Me) = DialogResult.OK Then
                bouton.BackColor = dialogue.Color
                bouton.Tag = dialogue.Color.ToArgb().ToString
                ' Picking a colour also checks its box. This relies on ButtonCouleurs and
                ' CheckBoxCouleurs being in the same order.
                CheckBoxCouleurs(Array.IndexOf(ButtonCouleurs, bouton)).Checked = True
            End If
        End Using
    End Sub

    Private Sub ButtonDossier_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonDossier.Click
        ChangerChemin.ShowDialog()
    End Sub

    ' Saves every setting and applies it to the main form and to the next record.
    Private Sub ButtonOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonOK.Click
        ' An empty symbol stops the save before anything is written, and shows the first tab,
        ' where that field is.
        If Trim(TextBoxDevise.Text) = "" Then
            MsgBox("Veuillez indiquer le symbole monétaire.", MsgBoxStyle.Information, Text)
            TabControl1.SelectTab(0)
            Exit Sub
        End If
        Dim f As Accueil = Accueil
        ' The current record is saved before the main form's columns and fields are set up again.
        f.SaveEnregistrement()
        For j As Integer = 1 To 32
            ' GetItemChecked(j - 1) reads the item for column j, as built on Load.
            SaveSetting("DataWh", "ListItem", "HFR" & Str(j), ListeColonnes.GetItemChecked(j - 1).ToString)
        Next
        ' DRAG_COLONNE is False only while initchamp runs and is True after it, whatever its value
        ' was before.
        f.DRAG_COLONNE = False
        f.initchamp()
        f.DRAG_COLONNE = True

        f.SYMBOLE_DEVISE = Trim(TextBoxDevise.Text)
        f.MODE_AFFICHAGE_IMAGE = ComboModeImage.SelectedIndex.ToString
        f.AFFICHAGE_BORDURE_IMAGE = CheckBoxBordure.Checked.ToString
        f.BACK_COULEUR_IMAGE = ComboFondImage.Text
        ' Each pair is a key and its value. The main form's fields are set first, so the values
        ' saved are the ones just applied.
        For Each paire In {({"SDEV", f.SYMBOLE_DEVISE}), ({"MAI", f.MODE_AFFICHAGE_IMAGE}), ({"ABI", f.AFFICHAGE_BORDURE_IMAGE}), ({"CFI", f.BACK_COULEUR_IMAGE}), ({"TIT", TextBoxTitre.Text}), ({"MF", If(CheckBoxChoixSite.Checked, "0", "1")})}
            SaveSetting("DataWh", "ListItem", paire(0), paire(1))
        Next
        ' Both price labels take the new symbol, for example "Cote (€)".
        f.Valeur_estiméeLabel.Text = "Cote (" & f.SYMBOLE_DEVISE & ")"
        f.PrixAchatLabel.Text = "Prix (" & f.SYMBOLE_DEVISE & ")"
        f.maj_total()
        f.affichage_images()
        f.AUTORISER_DRAG = CheckBoxDeplacer.Checked

        Dim defauts(3) As String
        For i As Integer = 0 To 3
            ' AUCUNE or an empty text is saved as "None", and the main form receives that same
            ' value.
            defauts(i) = If(ComboDefaut(i).Text = AUCUNE OrElse ComboDefaut(i).Text = "", "None", ComboDefaut(i).Text)
            SaveSetting("DataWh", "ListItem", ClesDefaut(i), defauts(i))
        Next
        f.PAYS_DEFAUT = defauts(0) : f.DEVISE_DEFAUT = defauts(1) : f.CATEGORIE_DEFAUT = defauts(2) : f.ETAT_DEFAUT = defauts(3)
        f.DATE_DEFAUT = If(CheckBoxDateDuJour.Checked, "O", "N")
        SaveSetting("DataWh", "ListItem", "DaD", f.DATE_DEFAUT)
        For i As Integer = 0 To 2
            ' The quantities are saved as whole numbers; CInt converts the control's Decimal
            ' value.
            SaveSetting("DataWh", "ListItem", ClesNombres(i), CInt(NombresDefaut(i).Value).ToString)
        Next
        f.NB_NEUF_DEFAUT = CInt(NombresDefaut(0).Value).ToString : f.NB_NEUF_CHAR_DEFAUT = CInt(NombresDefaut(1).Value).ToString : f.NB_OBLITERE_DEFAUT = CInt(NombresDefaut(2).Value).ToString

        Dim libelles(7) As String
        For i As Integer = 0 To 7
            libelles(i) = Trim(TextBoxLibelles(i).Text)
            ' The keys run from "LIB1" to "LIB8". Joining an Integer with & adds no space, unlike
            ' the Str used for the column keys.
            SaveSetting("DataWh", "ListItem", "LIB" & (i + 1), libelles(i))
        Next
        f.LIBELLE_STATUT = libelles(0) : f.LIBELLE_EPOQUE = libelles(1) : f.LIBELLE_DATEACQUISITION = libelles(2) : f.LIBELLE_DESIGNATION = libelles(3)
        f.LIBELLE_QUALITE = libelles(4) : f.LIBELLE_THEME = libelles(5) : f.LIBELLE_GRAVEUR = libelles(6) : f.LIBELLE_POID = libelles(7)
        ' The labels are applied only after all eight fields hold their new text.
        f.LibellePersonnalise()

        f.NUMERO_THEME = ComboTheme.SelectedIndex
        SaveSetting("DataWh", "ListItem", "NTH", f.NUMERO_THEME.ToString)
        For i As Integer = 1 To 9
            ' A button whose Tag is Nothing saves an empty string, which Load then shows as the
            ' control colour.
            f.CCOULEUR(i) = Convert.ToString(ButtonCouleurs(i - 1).Tag)
            f.CHECK_COULEUR(i) = CheckBoxCouleurs(i - 1).Checked
            SaveSetting("DataWh", "ListItem", "CO" & i, f.CCOULEUR(i))
            SaveSetting("DataWh", "ListItem", "CCO" & i, If(f.CHECK_COULEUR(i), "1", "0"))
        Next
        f.USE_IMAGE_FOND = CheckBoxImageFond.Checked
        f.IMAGE_FOND = TextBoxImageFond.Text
        SaveSetting("DataWh", "ListItem", "UIF", If(f.USE_IMAGE_FOND, "1", "0"))
        SaveSetting("DataWh", "ListItem", "IMGF", f.IMAGE_FOND)
        ' The theme is applied last, once every colour, check and background image value is in the
        ' main form's fields and saved.
        f.Change_Theme(f.NUMERO_THEME, f.CCOULEUR(1), f.CCOULEUR(2), f.CCOULEUR(3), f.CCOULEUR(4), f.CCOULEUR(5), f.CCOULEUR(6), f.CCOULEUR(7), f.CCOULEUR(8), f.CCOULEUR(9), f.USE_IMAGE_FOND)
        DialogResult = DialogResult.OK
        Close()
    End Sub
End Class
