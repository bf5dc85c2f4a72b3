' Event handlers and helpers for the main form Accueil: numeric input filters, help and dialog
' launchers, display of the image in AversPictureBox, and the code that refills the Monnaie grid
' from the last search. reappliquerDerniereRecherche reads DERNIERE_RECHERCHE, saves the current
' record, and then calls ReappliquerFiltreSimple or ReappliquerFiltreMulti. Both fill
' MonnaieDBDataSet.Monnaie through MonnaieTableAdapter, limited to NOM_COLLEC_COURANTE, and then
' recompute totals with maj_total. The search inputs are shared values set outside these methods
' (CHAMPS_FILTRE, VALEUR_FILTRE and the S* criteria), so they must still hold the last search when
' it is replayed. The price boxes share one KeyPress filter that allows digits and a single
' period, turning each comma into a period.
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices

Imports Excel = Microsoft.Office.Interop.Excel
Imports System.Data.OleDb
Imports System.Data.Common


Partial Public Class Accueil
    Inherits System.Windows.Forms.Form

    '======================================================
    'Envoi d'un mail
    '======================================================
    Public Sub SendMail(ByVal strAddress As String, Optional ByVal strCC_V As Object = Nothing, Optional ByVal strBCC_V As Object = Nothing, Optional ByVal strSubject_V As Object = Nothing, Optional ByVal strBodyText_V As Object = Nothing)
        ' Builds a mailto URL from the address and any non-empty optional parts, then asks the
        ' shell to open it. Each optional argument goes through CStr, so a part left as Nothing
        ' has length zero and is skipped.
        Dim strCC As Object, strBCC As Object, strSubject As Object, strBodyText As Object

        strCC = CStr(strCC_V)
        strBCC = CStr(strBCC_V)
        strSubject = CStr(strSubject_V)
        strBodyText = CStr(strBodyText_V)


        Dim strURL As String
        ' Check for CC Accounts
        If Trim(Len(strCC)) Then strURL = "&CC=" & strCC
        ' Check for BCC Accounts
        If Trim(Len(strBCC)) Then strURL = strURL & "&BCC=" & strBCC
        ' Check for Subject
        If Trim(Len(strSubject)) Then strURL = strURL & "&Subject=" & strSubject
        ' Check for Body Text
        If Trim(Len(strBodyText)) Then strURL = strURL & "&Body=" & strBodyText

        ' Every appended part starts with "&", so the first character is always that separator
        ' when strURL is not empty. For example, "&CC=...&Subject=..." becomes
        ' "?CC=...&Subject=...", which is the form a mailto query needs after the address.
        If Len(strURL) Then Mid(strURL, 1, 1) = "?" ' replaces the first "&" after "mailto:" with a "?"

        ' The shell's "open" verb passes the mailto URL to the handler registered on the system.
        ' The final 1 asks for a normal window.
        strURL = "mailto:" & strAddress & strURL    ' Create email address line
        ' Activate Windows Email with the filled in fields
        ShellExecute(0, "open", strURL, CStr(0), CStr(0), 1)
    End Sub


    ''' <summary>
    ''' Several methods in this class handle Button1.Click, so one click runs each of them. That
    ''' includes this count box, the relabelling of the Categorie column, the image size-mode toggle
    ''' and the grid resize.
    ''' </summary>
    Private Sub Button1_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        MsgBox(MonnaieTableAdapter.CountDeMonnaie)
    End Sub

    Private Sub TxtBoxPage_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtBoxPage.GotFocus
        ' Trimming on focus removes padding around the stored value, so the caret lands right
        ' after the real text.
        TxtBoxPage.Text = Trim(TxtBoxPage.Text)
    End Sub

    Private Sub TxtBoxPage_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtBoxPage.KeyPress

    End Sub


    Private Sub TxtBoxPage_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtBoxPage.TextChanged

    End Sub

    Private Sub txtboxRangee_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtboxRangee.GotFocus
        txtboxRangee.Text = Trim(txtboxRangee.Text)
    End Sub

    Private Sub txtboxRangee_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtboxRangee.KeyPress

    End Sub


    Private Sub txtboxRangee_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtboxRangee.TextChanged

    End Sub

    Private Sub txtBoxPosition_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBoxPosition.GotFocus
        txtBoxPosition.Text = Trim(txtBoxPosition.Text)
    End Sub

    Private Sub txtBoxPosition_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBoxPosition.KeyPress

    End Sub

    Private Sub txtBoxPosition_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBoxPosition.TextChanged

    End Sub

    Private Sub SommaireToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SommaireToolStripMenuItem.Click
        ' A licence status of 3 opens the main-screen help topic. Any other status opens the help
        ' file at its table of contents.
        If STATUTLICENCE = 3 Then
            Help.ShowHelp(Me, "Aide-Collection-Timbres.chm", HelpNavigator.Topic, "html/Ecran-Principal.htm")
        Else
            Help.ShowHelp(Me, "Aide-Collection-Timbres.chm", HelpNavigator.TableOfContents)
        End If
    End Sub

    Private Sub BindingNavigatorMoveLastItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BindingNavigatorMoveLastItem.Click

    End Sub

    Private Sub Button1_Click_4(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

    End Sub


    ''' <summary>
    ''' Refills the grid using a single field/value filter. CHAMPS_FILTRE chooses which FillBy query
    ''' runs, and VALEUR_FILTRE is its argument. Every query is also limited to the current
    ''' collection.
    ''' </summary>
    Private Sub ReappliquerFiltreSimple()
        Dim sts As String
        Dim dev As String

        Try
            Select Case CHAMPS_FILTRE
                Case "Pays"
                    MonnaieTableAdapter.FillByPays(Me.MonnaieDBDataSet.Monnaie, VALEUR_FILTRE, NOM_COLLEC_COURANTE)
                    MonnaieTableAdapter.Dispose()
                Case "Thème"
                    MonnaieTableAdapter.FillByTheme(Me.MonnaieDBDataSet.Monnaie, VALEUR_FILTRE, NOM_COLLEC_COURANTE)
                    MonnaieTableAdapter.Dispose()
                Case "Possession"
                    ' The possession query takes an integer, so the "Oui"/"Non" choice is mapped
                    ' to 1 or 0 before CInt.
                    Select Case VALEUR_FILTRE
                        Case "Oui"
                            sts = "1"
                        Case "Non"
                            sts = "0"
                    End Select

                    MonnaieTableAdapter.FillByPossession(Me.MonnaieDBDataSet.Monnaie, CInt(sts), NOM_COLLEC_COURANTE)
                    MonnaieTableAdapter.Dispose()
                Case "Statut"
                    MonnaieTableAdapter.FillByCategorie(Me.MonnaieDBDataSet.Monnaie, VALEUR_FILTRE, NOM_COLLEC_COURANTE)
                    MonnaieTableAdapter.Dispose()
                Case "Album"
                    MonnaieTableAdapter.FillByClasseur(Me.MonnaieDBDataSet.Monnaie, VALEUR_FILTRE, NOM_COLLEC_COURANTE)
                    MonnaieTableAdapter.Dispose()
                Case "Désignation"
                    MonnaieTableAdapter.FillByParticularite(Me.MonnaieDBDataSet.Monnaie, VALEUR_FILTRE, NOM_COLLEC_COURANTE)
                    MonnaieTableAdapter.Dispose()
                Case "Double"
                    ' The double flag is mapped the same way, with "Oui" as 1 and "Non" as 0,
                    ' before it goes to the integer parameter of FillByDouble.
                    Select Case VALEUR_FILTRE
                        Case "Oui"
                            dev = "1"
                        Case "Non"
                            dev = "0"
                    End Select

                    MonnaieTableAdapter.FillByDouble(Me.MonnaieDBDataSet.Monnaie, CInt(dev), NOM_COLLEC_COURANTE)
                    MonnaieTableAdapter.Dispose()
                Case "Année"
                    MonnaieTableAdapter.FillByAnnee(Me.MonnaieDBDataSet.Monnaie, VALEUR_FILTRE, NOM_COLLEC_COURANTE)
                    MonnaieTableAdapter.Dispose()
                ' An unrecognised field name reloads the whole current collection. This branch has
                ' its own Try, so a failure here is shown to the user and maj_total still runs
                ' afterwards.
                Case Else
                    Try
                        MonnaieTableAdapter.FillByCOLLECTYPE(Me.MonnaieDBDataSet.Monnaie, NOM_COLLEC_COURANTE)
                        MonnaieTableAdapter.Dispose()
                    Catch ex As Exception
                        MsgBox("La recherche a échoué : " & ex.Message, MsgBoxStyle.Exclamation, Text)
                    End Try


            End Select

            ' Totals are recomputed only after a successful fill, so they match the rows shown. A
            ' failed fill skips them, and the user is told.
            Call maj_total()

        Catch ex As Exception
            MsgBox("La recherche a échoué : " & ex.Message, MsgBoxStyle.Exclamation, Text)
        End Try
        ' The recap copies run after both the success path and the failure path. They therefore
        ' always record the field and value that were last tried.
        CHAMPS_FILTRE_RECAP = CHAMPS_FILTRE
        VALEUR_FILTRE_RECAP = VALEUR_FILTRE
    End Sub


    ''' <summary>
    ''' Replays the multi-criteria search from the shared S* values, with each criterion passed as
    ''' its own query parameter alongside the current collection name.
    ''' </summary>
    Private Sub ReappliquerFiltreMulti()
        Try

            ' The possession and double flags go through CInt before the call, so a non-numeric
            ' one throws and the outer catch leaves the list as it was, with a message.
            MonnaieTableAdapter.FillByRequeteComplexe(Me.MonnaieDBDataSet.Monnaie, SPAYS, CInt(SPOSSESSION1), CInt(SPOSSESSION2), STHEME, SDESIGNATION, SANNEE, CInt(SDOUBLE1), CInt(SDOUBLE2), SREF, SSTATUT, NOM_COLLEC_COURANTE)
            MonnaieTableAdapter.Dispose()

            Call maj_total()

        Catch ex As Exception
            MsgBox("La recherche a échoué : " & ex.Message, MsgBoxStyle.Exclamation, Text)
        End Try
    End Sub


    Private Sub ToolStripSplitButton2_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Replays the last search from the menu. reappliquerDerniereRecherche saves the current record
    ''' before refilling.
    ''' </summary>
    Private Sub RéappliquerDerniereRechercheToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RéappliquerDerniereRechercheToolStripMenuItem.Click
        Call reappliquerDerniereRecherche()
    End Sub

    Private Sub Button1_Click_5(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

    End Sub

    Private Sub Button1_Click_6(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Because the label is set just above, the non-empty branch is the one taken here. It
        ' copies that label onto Label12, the Button9 tooltip and the Categorie column header. An
        ' empty label would restore the default "Catégories" wording.
        LIBELLE_STATUT = "aaaaa"

        If LIBELLE_STATUT <> "" Then
            Label12.Text = LIBELLE_STATUT
            ToolTip1.SetToolTip(Button9, "Ajouter ou supprimer des éléments")
            MonnaieDataGridView.Columns.Item("Categorie").HeaderText = LIBELLE_STATUT
        Else
            ToolTip1.SetToolTip(Button9, "Ajouter ou supprimer des catégories")
            Label12.Text = "Catégories"
            MonnaieDataGridView.Columns.Item("Categorie").HeaderText = "Catégories"
        End If
    End Sub

    Private Sub LibéllésPersonnalisésToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LibéllésPersonnalisésToolStripMenuItem.Click
        ' The dialog opens on its fourth tab (index 3), the page for custom labels, before it is
        ' shown modally.
        Options.TabControl1.SelectTab(3)
        Options.ShowDialog()
    End Sub

    Private Sub ToolStripButton7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton7.Click
        ' A licence status of 3 opens the main-screen topic. Any other status opens the
        ' quick-start topic instead.
        If STATUTLICENCE = 3 Then
            Help.ShowHelp(Me, "Aide-Collection-Timbres.chm", HelpNavigator.Topic, "html/Ecran-Principal.htm")
        Else
            Help.ShowHelp(Me, "Aide-Collection-Timbres.chm", HelpNavigator.Topic, "html/PriseEnMainRapide.htm")
        End If
    End Sub

    Private Sub ValeurEstimeeTextBox_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles ValeurEstimeeTextBox.Validated
        ' After validation any comma becomes a period, so "12,5" is stored as "12.5". This matches
        ' what the KeyPress filters enforce on the other price boxes.
        ValeurEstimeeTextBox.Text = ValeurEstimeeTextBox.Text.Replace(",", ".")
    End Sub

    Private Sub MsQuitter_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles MsQuitter.ItemClicked

    End Sub

    Private Sub PrixAchatTextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles PrixAchatTextBox.KeyDown

    End Sub

    ''' <summary>
    ''' Filters keystrokes for a decimal price. Control keys below 32, such as Backspace, pass
    ''' through. Digits 0–9 (codes 48–57), comma and period are accepted. Anything else is refused
    ''' with a message. Example: in an empty box "," is refused; after "12" a "," is rewritten to
    ''' "." and accepted, giving "12."; a further "." is then refused.
    ''' </summary>
    Private Sub PrixAchatTextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles PrixAchatTextBox.KeyPress
        If Asc(e.KeyChar) < 32 Then
            e.Handled = False
        Else
            If (Asc(e.KeyChar) > 47 And Asc(e.KeyChar) < 58) Or Asc(e.KeyChar) = 44 Or Asc(e.KeyChar) = 46 Then

                e.Handled = False
            Else
                e.Handled = True
                MsgBox("Seuls les caractères numériques sont acceptés dans ce champ.", MsgBoxStyle.Information, "Ma Collection de Timbres")
            End If
        End If
        ' A comma is swapped for a period in the key event itself, so the box only ever receives
        ' periods as separators.
        If Asc(e.KeyChar) = 44 Then
            e.KeyChar = "."c
        End If
        ' This runs after a comma has become a period, so both separators count alike. A separator
        ' is refused when the box is empty or already holds a period, so the value keeps at most
        ' one.
        If (Asc(e.KeyChar) = 44 Or Asc(e.KeyChar) = 46) And ((CType(sender, TextBox).Text.IndexOf(".") >= 0) Or (CType(sender, TextBox).Text = "")) Then
            e.Handled = True
        End If
    End Sub

    Private Sub PrixAchatTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles PrixAchatTextBox.TextChanged

    End Sub

    Private Sub PrixAchatTextBox_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles PrixAchatTextBox.Validated
        ' Same comma-to-period normalisation as the estimated value. It catches commas that reach
        ' the text without going through KeyPress.
        PrixAchatTextBox.Text = PrixAchatTextBox.Text.Replace(",", ".")
    End Sub

    Private Sub Button1_Click_7(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Switches between fitting the image to the box and showing it centred at natural size.
        ' AversPictureBox_Paint sets SizeMode again on each repaint, based on the image size and
        ' MODE_AFFICHAGE_IMAGE.
        If AversPictureBox.SizeMode = PictureBoxSizeMode.Zoom Then
            AversPictureBox.SizeMode = PictureBoxSizeMode.CenterImage
        Else
            AversPictureBox.SizeMode = PictureBoxSizeMode.Zoom
        End If
    End Sub

    Private Sub AversPictureBox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AversPictureBox.Click
        ' When dragging is enabled, the box's top-left distance from the form origin is compared
        ' with initialPosition. For example, Left 30 and Top 40 give 50. If the box has moved to a
        ' different distance, the click does not open the image dialog.
        If AUTORISER_DRAG = True Then
            Dim movement As Integer
            movement = CInt(Math.Sqrt((AversPictureBox.Left ^ 2) + (AversPictureBox.Top ^ 2)))

            If initialPosition <> movement Then
                Exit Sub
            End If
        End If

        ' The image dialog opens only when an image is loaded.
        If Not AversPictureBox.Image Is Nothing Then
            ImageTimbre.ShowDialog()
        End If
    End Sub

    Private Sub AversPictureBox_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles AversPictureBox.Paint
        Try

            ' An image wider or taller than the box is always zoomed to fit. For example, 800×600
            ' in a 300×200 box uses Zoom. A smaller image follows MODE_AFFICHAGE_IMAGE: "0"
            ' centres it at natural size, and any other value zooms it.
            If AversPictureBox.Image.Width > AversPictureBox.Width Or AversPictureBox.Image.Height > AversPictureBox.Height Then
                AversPictureBox.SizeMode = PictureBoxSizeMode.Zoom
            Else

                If MODE_AFFICHAGE_IMAGE = "0" Then
                    AversPictureBox.SizeMode = PictureBoxSizeMode.CenterImage
                Else
                    AversPictureBox.SizeMode = PictureBoxSizeMode.Zoom
                End If


            End If
            ' The image buttons and PictureBox1 are placed 3 pixels to the right of the image box.
            ' With no image, reading Image.Width throws, the empty Catch absorbs it, and this
            ' repositioning is skipped for that paint.
            Dim posGauche As Integer = AversPictureBox.Left + AversPictureBox.Width + 3
            BtAvers.Left = posGauche
            Button_Sup_Image.Left = posGauche
            Button_Paste.Left = posGauche
            PictureBox1.Left = posGauche
        Catch ex As Exception

        End Try
    End Sub

    Private Sub AversPictureBox_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles AversPictureBox.HandleCreated
        ' Aligns the side buttons as soon as the picture box has a handle, so they are in place
        ' before any paint with an image.
        Dim posGauche As Integer = AversPictureBox.Left + AversPictureBox.Width + 3
        BtAvers.Left = posGauche
        Button_Sup_Image.Left = posGauche
        Button_Paste.Left = posGauche
        PictureBox1.Left = posGauche
    End Sub


    Private Sub Button1_Click_9(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        ' Stretches the grid toward the form's bottom-right, leaving 60 pixels below and 20 to the
        ' right. For example, a form 800 high with the grid top at 200 gives a height of 540.
        MonnaieDataGridView.Height = (Me.Height - MonnaieDataGridView.Top - 60)
        MonnaieDataGridView.Width = (Me.Width - MonnaieDataGridView.Left - 20)

    End Sub

    Private Sub ToolStripButton8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton8.Click
        Call AfficherTout(True)
    End Sub

    Friend Sub reappliquerDerniereRecherche()
        ' Only "simple" and "multi" replay a search. Each saves the current record first, so
        ' pending edits are written before the grid is refilled. Any other value does nothing and
        ' saves nothing.
        Select Case DERNIERE_RECHERCHE
            Case "simple"
                SaveEnregistrement()
                ReappliquerFiltreSimple()

            Case "multi"
                SaveEnregistrement()
                ReappliquerFiltreMulti()

            Case Else

        End Select
    End Sub


    Private Sub ToolStripButton9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton9.Click
        Dim rangCourant As Integer
        Try
            ' Remembers the Num of the selected row so the same record can be found again after
            ' the refill. With no current row the lookup throws and -1 is kept instead. Val turns
            ' text such as "12" into 12.
            rangCourant = Val(MonnaieDataGridView.CurrentRow.Cells("Num").Value.ToString)
        Catch ex As Exception
            rangCourant = -1
        End Try

        ' The record is saved here, and reappliquerDerniereRecherche saves it again when it
        ' replays a simple or multi search. NaviguerVersFiche then runs on the refreshed rows.
        SaveEnregistrement()
        Call reappliquerDerniereRecherche()
        Call NaviguerVersFiche(rangCourant)
    End Sub

    Private Sub ToolStripTbTotalCollection_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripTbTotalCollection.Click

    End Sub

    Private Sub Button1_Click_10(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
    End Sub

    Private Sub QuitterToolStripMenuItem1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' A minimized state is never stored, so the saved window state is only normal or
        ' maximized. It is written under DataWh/ListItem/WST.
        If Me.WindowState = FormWindowState.Minimized Then Exit Sub
        SaveSetting("DataWh", "ListItem", "WST", Me.WindowState)

    End Sub

    Private Sub OuvrirUneCollectionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OuvrirUneCollectionToolStripMenuItem.Click
        OuvrirCollection.ShowDialog()
    End Sub

    Private Sub NouvelleCollectionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NouvelleCollectionToolStripMenuItem.Click
        NouvelleCollection.ShowDialog()
    End Sub


    Private Sub SupprimerUneCollectionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SupprimerUneCollectionToolStripMenuItem.Click
        SupprimerCollection.ShowDialog()
    End Sub

    Private Sub RéinitialiserLaBaseDeDonnéeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RéinitialiserLaBaseDeDonnéeToolStripMenuItem.Click
        Dim retour As String
        ' The default button is No (Button2), so pressing Enter alone does not wipe the database.
        retour = MessageBox.Show("Attention cette opération va effacer la base de données." + vbCrLf + "Cela entrainera la suppression définitive de toutes les collections et des fiches qu'elles contiennent." + vbCrLf + vbCrLf + "êtes-vous certain de vouloir supprimer toutes les collections ?" + vbCrLf + "(Cette opération entraînera le redemarrage du logiciel)", "Confirmation de suppression", MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2)

        If retour = vbYes Then
            ' Any failure, such as a locked database file, is shown and no restart happens.
            Try
                ' The template overwrites the live database file (overwrite True), which removes
                ' every collection. The adapter is then refilled from the empty copy.
                ' The engine lets go of the database before the file is replaced.
                OleDbConnection.ReleaseObjectPool()
                My.Computer.FileSystem.CopyFile(My.Application.Info.DirectoryPath + "\TemplateDataDBNV.mdb", CHEMIN_BASE + "\DataDBNV.mdb", True)
                MonnaieTableAdapter.FillByAll(Me.MonnaieDBDataSet.Monnaie)
                MonnaieTableAdapter.Dispose()

                ' The current collection name is reset to "Collection Demo". Each layout setting
                ' is deleted only if it exists, because DeleteSetting raises an error for a
                ' missing key.
                SaveSetting("DataWh", "ListItem", "NCC", "Collection Demo")
                If GetSetting("DataWh", "ListItem", "GBW", "") <> "" Then DeleteSetting("DataWh", "ListItem", "GBW")
                If GetSetting("DataWh", "ListItem", "GBL", "") <> "" Then DeleteSetting("DataWh", "ListItem", "GBL")
                If GetSetting("DataWh", "ListItem", "LARG", "") <> "" Then DeleteSetting("DataWh", "ListItem", "LARG")
                If GetSetting("DataWh", "ListItem", "HAUT", "") <> "" Then DeleteSetting("DataWh", "ListItem", "HAUT")

                MsgBox("La base de données a été réinitialisée avec succès, l'application va redémarrer.")
                ' A new instance of this executable is started from the application folder.
                ' RESTAURE_EXIT is set before Close so the closing path can tell this exit apart
                ' from a normal one.
                System.Diagnostics.Process.Start(IO.Path.Combine(My.Application.Info.DirectoryPath, My.Application.Info.AssemblyName + ".exe"))

                RESTAURE_EXIT = True

                Me.Close()

            Catch ex As Exception
                MsgBox("La réinitialisation de la base de données a échoué : " & ex.Message, MsgBoxStyle.Exclamation, Text)
            End Try
        End If

    End Sub

    Private Sub Accueil_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Shows the current collection name once the form is first displayed.
        TextBoxCollecCourante.Text = NOM_COLLEC_COURANTE

        ' Refresh paints the form immediately, before PictureBoxSearch is made visible. The check
        ' means this happens only while the search picture is still hidden.
        If PictureBoxSearch.Visible = False Then
            Refresh()

            PictureBoxSearch.Visible = True
        End If
    End Sub

    Private Sub ValeurEstimeeNCTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub


    Private Sub QuantitéNCTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles QuantitéNCTextBox.TextChanged

    End Sub

    Private Sub PrixAchatNCTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Same decimal filter as PrixAchatTextBox_KeyPress: control keys pass, digits, comma and
    ''' period are allowed, a comma becomes a period, and a separator is refused in an empty box or
    ''' when a period is already present.
    ''' </summary>
    Private Sub CoteNCTextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CoteNCTextBox.KeyPress
        If Asc(e.KeyChar) < 32 Then
            e.Handled = False
        Else
            If (Asc(e.KeyChar) > 47 And Asc(e.KeyChar) < 58) Or Asc(e.KeyChar) = 44 Or Asc(e.KeyChar) = 46 Then

                e.Handled = False
            Else
                e.Handled = True
                MsgBox("Seuls les caractères numériques sont acceptés dans ce champ.", MsgBoxStyle.Information, "Ma Collection de Timbres")
            End If
        End If
        If Asc(e.KeyChar) = 44 Then
            e.KeyChar = "."c
        End If
        If (Asc(e.KeyChar) = 44 Or Asc(e.KeyChar) = 46) And ((CType(sender, TextBox).Text.IndexOf(".") >= 0) Or (CType(sender, TextBox).Text = "")) Then
            e.Handled = True
        End If
    End Sub

    Private Sub CoteNC_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CoteNCTextBox.TextChanged

    End Sub

    ''' <summary>
    ''' Same decimal filter, applied to CoteOtextBox. For example, "3.5" is typed as is, and "3,5"
    ''' arrives as "3.5".
    ''' </summary>
    Private Sub CoteOtextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CoteOtextBox.KeyPress
        If Asc(e.KeyChar) < 32 Then
            e.Handled = False
        Else
            If (Asc(e.KeyChar) > 47 And Asc(e.KeyChar) < 58) Or Asc(e.KeyChar) = 44 Or Asc(e.KeyChar) = 46 Then

                e.Handled = False
            Else
                e.Handled = True
                MsgBox("Seuls les caractères numériques sont acceptés dans ce champ.", MsgBoxStyle.Information, "Ma Collection de Timbres")
            End If
        End If
        If Asc(e.KeyChar) = 44 Then
            e.KeyChar = "."c
        End If
        If (Asc(e.KeyChar) = 44 Or Asc(e.KeyChar) = 46) And ((CType(sender, TextBox).Text.IndexOf(".") >= 0) Or (CType(sender, TextBox).Text = "")) Then
            e.Handled = True
        End If
    End Sub

    Private Sub CoteOtextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CoteOtextBox.TextChanged

    End Sub

    Private Sub TextBox1_TextChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Same decimal filter for PrixNCTextBox. A letter triggers the information message and is not
    ''' inserted.
    ''' </summary>
    Private Sub PrixNCTextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles PrixNCTextBox.KeyPress
        If Asc(e.KeyChar) < 32 Then
            e.Handled = False
        Else
            If (Asc(e.KeyChar) > 47 And Asc(e.KeyChar) < 58) Or Asc(e.KeyChar) = 44 Or Asc(e.KeyChar) = 46 Then

                e.Handled = False
            Else
                e.Handled = True
                MsgBox("Seuls les caractères numériques sont acceptés dans ce champ.", MsgBoxStyle.Information, "Ma Collection de Timbres")
            End If
        End If
        If Asc(e.KeyChar) = 44 Then
            e.KeyChar = "."c
        End If
        If (Asc(e.KeyChar) = 44 Or Asc(e.KeyChar) = 46) And ((CType(sender, TextBox).Text.IndexOf(".") >= 0) Or (CType(sender, TextBox).Text = "")) Then
            e.Handled = True
        End If
    End Sub

    Private Sub PrixNCTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrixNCTextBox.TextChanged

    End Sub

    ''' <summary>
    ''' Same decimal filter for PrixOTextBox. A leading "." or "," is refused, so the value always
    ''' starts with a digit.
    ''' </summary>
    Private Sub PrixOTextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles PrixOTextBox.KeyPress
        If Asc(e.KeyChar) < 32 Then
            e.Handled = False
        Else
            If (Asc(e.KeyChar) > 47 And Asc(e.KeyChar) < 58) Or Asc(e.KeyChar) = 44 Or Asc(e.KeyChar) = 46 Then

                e.Handled = False
            Else
                e.Handled = True
                MsgBox("Seuls les caractères numériques sont acceptés dans ce champ.", MsgBoxStyle.Information, "Ma Collection de Timbres")
            End If
        End If
        If Asc(e.KeyChar) = 44 Then
            e.KeyChar = "."c
        End If
        If (Asc(e.KeyChar) = 44 Or Asc(e.KeyChar) = 46) And ((CType(sender, TextBox).Text.IndexOf(".") >= 0) Or (CType(sender, TextBox).Text = "")) Then
            e.Handled = True
        End If
    End Sub
    Private Sub PrixOTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrixOTextBox.TextChanged

    End Sub
End Class
