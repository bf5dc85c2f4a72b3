Option Explicit On

Imports System.IO
Imports System.IO.File
Imports Microsoft.Office.Interop
Imports Microsoft.Web.WebView2.Core

Partial Public Class Accueil
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Everything later in this method reads CHEMIN_BASE, CNXSTRING and the loaded dataset, and the
    ''' layout steps depend on the scale factors computed in the middle of the method, so the order
    ''' of the steps below matters.
    ''' </summary>
    Sub init_accueil_load()

        Verif_Taille_base_reparation_asynchrone()


        ' While PREMLANCV4.54 is not "Y", the stored image height and width (HI, LI) are dropped,
        ' so further down the sizes computed from the current layout become the defaults instead.
        If GetSetting("DataWh", "ListItem", "PREMLANCV4.54", "N") <> "Y" Then
            If GetSetting("DataWh", "ListItem", "HI", "") <> "" Then DeleteSetting("DataWh", "ListItem", "HI")
            If GetSetting("DataWh", "ListItem", "LI", "") <> "" Then DeleteSetting("DataWh", "ListItem", "LI")
        End If
        Dim DAppdataRoaming As String
        Dim CHEMIN_SAUVEGARDEAUTO As String
        ' Holds the local application data folder; the Data and Report subfolders are created
        ' under it when missing.
        DAppdataRoaming = System.Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData)
        If Not My.Computer.FileSystem.DirectoryExists(DAppdataRoaming & "\Collection Timbres\Data") Then
            Dim DI = New DirectoryInfo(DAppdataRoaming)
            'a verifier selon OS si vista ou suivants
            DI.CreateSubdirectory("Collection Timbres\Data")
        End If
        If Not My.Computer.FileSystem.DirectoryExists(DAppdataRoaming & "\Collection Timbres\Report") Then
            Dim DI = New DirectoryInfo(DAppdataRoaming)
            DI.CreateSubdirectory("Collection Timbres\Report")
        End If
        CHEMIN_SAUVEGARDEAUTO = System.Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\Collection Timbres\Data"
        ' A folder saved under CHB overrides the default Data folder.
        CHEMIN_BASE = GetSetting("DataWh", "ListItem", "CHB", CHEMIN_SAUVEGARDEAUTO)


        ' There are only two ways out: the folder in CHEMIN_BASE exists, or the user answers No
        ' and End stops the process. After ChangerChemin closes, the condition is checked again
        ' against CHEMIN_BASE, so the user is asked until a reachable folder is set.
        Do Until My.Computer.FileSystem.DirectoryExists(CHEMIN_BASE)
            Dim rep As String
            rep = MsgBox("Le dossier " & CHEMIN_BASE & " est introuvable ou inaccessible." & vbCrLf & "Voulez-vous modifier le dossier de la base de données ?" & vbCrLf & vbCrLf & "(si vous répondez Non, veuillez rendre ce dossier accessible avant de relancer l'application).", MsgBoxStyle.YesNo, "Dossier introuvable ou inaccessible")
            If rep = vbYes Then
                'D'abord dire que le dossier ...est introuvable ou inaccessible voulez vous le changer
                ChangerChemin.ShowDialog()
            Else
                End
            End If
        Loop

        ' When the chosen folder has no database, the DataDBNV.mdb shipped in the application
        ' folder is copied there with overwrite off. A failed copy opens ChangerChemin and the
        ' loop tries again with whatever folder is then in CHEMIN_BASE.
        Do Until My.Computer.FileSystem.FileExists(CHEMIN_BASE & "\DataDBNV.mdb")
            If Not My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\DataDBNV.mdb") Then
                MsgBox("Fichier manquant. Veuillez réinstaller l'application")
                End
            Else
                Try
                    My.Computer.FileSystem.CopyFile(My.Application.Info.DirectoryPath & "\DataDBNV.mdb", CHEMIN_BASE & "\DataDBNV.mdb", False)
                Catch ex As Exception
                    MsgBox("Impossible de copier la base DataDBNV.mdb dans le dossier " & CHEMIN_BASE & vbCrLf & "Veuillez corriger le problème ou changer de dossier.")
                    ChangerChemin.ShowDialog()
                End Try
            End If
        Loop

        If Not My.Computer.FileSystem.FileExists(CHEMIN_BASE & "\DataDBNV.mdb") Then
            MsgBox("la base de données n'est pas accessible")
            ChangerChemin.ShowDialog()
        End If

        Dim Launch_Access_Database_Engine_2010 As Boolean
        Dim centaine As Integer
        Launch_Access_Database_Engine_2010 = False
        ' CCC counts launches that have not yet reached the end of this method, because L-REUSSI
        ' is set to "Y" only there. Example: a stored "2" becomes 3, which is above 2, so from the
        ' third unfinished start on the engine download is proposed, unless TL_INSTALL_OK is "Y".
        If GetSetting("DataWh", "ListItem", "L-REUSSI", "N") <> "Y" Then
            'Lance le téléchargement si compteur>2
            centaine = Val(GetSetting("DataWh", "ListItem", "CCC", "0")) + 1
            SaveSetting("DataWh", "ListItem", "CCC", centaine.ToString)
            If centaine > 2 Then
                If GetSetting("DataWh", "ListItem", "TL_INSTALL_OK", "N") <> "Y" Then
                    EnvoyerPHP1("PROPOSITION_DOWLOAD_Access_Database_Engine_via_compteur", centaine.ToString)
                    TelechargerAccessDatabaseEngine2010.ShowDialog()
                    ' Remembered so that the download dialog is not shown a second time by the
                    ' engine check below.
                    Launch_Access_Database_Engine_2010 = True
                End If
            End If
        End If
        Dim Envoyer_PHP1 As Boolean
        Dim etatACE As String
        Envoyer_PHP1 = False
        ' The engine check runs until PREMLANC_64bits is "Y", which is written only after the
        ' tables have loaded. The engine counts as present when either the ACE engine key or the
        ' Access ODBC driver key exists in the registry.
        If GetSetting("DataWh", "ListItem", "PREMLANC_64bits", "N") <> "Y" Then
            If registry_exist("SOFTWARE\Microsoft\Office\14.0\Access Connectivity Engine\Engines\ACE") Or registry_exist("SOFTWARE\ODBC\ODBCINST.INI\Microsoft Access Driver (*.mdb, *.accdb)") Then
                etatACE = "ACE.OLEDB.12.0_DEJA_PRESENT"
            Else
                etatACE = "ACE.OLEDB.12.0_ABSENT"
                Envoyer_PHP1 = True
            End If
            ' The start report joins the platform name, the OS bitness and the engine state, e.g.
            ' "... 64 bits-ACE.OLEDB.12.0_ABSENT".
            If Environment.Is64BitOperatingSystem = True Then
                EnvoyerPHP1("DEBUT_Lancement", getOSPlatForm2() & " 64 bits-" & etatACE)
            Else
                EnvoyerPHP1("DEBUT_Lancement", getOSPlatForm2() & " 32 bits-" & etatACE)
            End If

            ' When neither key is found, the launch ends here after the report and the download
            ' dialog; deleting PREMLANC_64bits makes the check run again on the next start.
            If Envoyer_PHP1 = True Then
                EnvoyerPHP1("Access_Database_Engine_2010_absent1", "")
                If GetSetting("DataWh", "ListItem", "PREMLANC_64bits", "") <> "" Then
                    DeleteSetting("DataWh", "ListItem", "PREMLANC_64bits")
                End If
                If Launch_Access_Database_Engine_2010 = False Then TelechargerAccessDatabaseEngine2010.ShowDialog()
                End
            End If
        End If

        ' Provider 12.0 is used when TesterACE12 returns True, otherwise 16.0. In this single-line
        ' If, the colon-joined VERSION_OLE assignment belongs to the Else part, so VERSION_OLE is
        ' set to "16" only when 16.0 is chosen.
        If TesterACE12() Then CNXSTRING = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & CHEMIN_BASE & "\DataDBNV.mdb" Else CNXSTRING = "Provider=Microsoft.ACE.OLEDB.16.0;Data Source=" & CHEMIN_BASE & "\DataDBNV.mdb" : VERSION_OLE = "16"

        ' Every adapter must receive the connection string before its first query below.
        MonnaieTableAdapter.Connection.ConnectionString = CNXSTRING
        PaysTableAdapter.Connection.ConnectionString = CNXSTRING
        CategorieTableAdapter.Connection.ConnectionString = CNXSTRING
        CouleurTableAdapter.Connection.ConnectionString = CNXSTRING
        EtatTableAdapter.Connection.ConnectionString = CNXSTRING
        MatièreTableAdapter.Connection.ConnectionString = CNXSTRING
        DevisesTableAdapter.Connection.ConnectionString = CNXSTRING
        SequenceTableAdapter.Connection.ConnectionString = CNXSTRING
        SerieTableAdapter.Connection.ConnectionString = CNXSTRING


        ' Licence status 3 changes only the default collection name; a name saved under NCC is
        ' used in either case.
        If STATUTLICENCE <> 3 Then
            NOM_COLLEC_COURANTE = GetSetting("DataWh", "ListItem", "NCC", "Collection Demo")
        Else
            NOM_COLLEC_COURANTE = GetSetting("DataWh", "ListItem", "NCC", "Collection Perso")
        End If


        ' An empty MaxSeq result means the current collection has no Sequence record yet, so one
        ' is created starting at 0. The inner Try repeats the same check once before the outer
        ' handler takes over.
        Try
            Try
                If SequenceTableAdapter.MaxSeq(NOM_COLLEC_COURANTE).ToString = "" Then
                    SequenceTableAdapter.CreerNewCollection(0, NOM_COLLEC_COURANTE, "")
                End If
            Catch ex As Exception
                If SequenceTableAdapter.MaxSeq(NOM_COLLEC_COURANTE).ToString = "" Then
                    SequenceTableAdapter.CreerNewCollection(0, NOM_COLLEC_COURANTE, "")

                End If

            End Try
        Catch ex As Exception
            ' Vérifiez le type d'erreur

            If ex.HResult = -2146233079 Or ex.Message.Contains("ACE.OLEDB") = True Then

                ' An error matched by that HResult or by a message mentioning ACE.OLEDB sends the
                ' user to the download dialog and ends the process; PREMLANC_64bits is cleared so
                ' the engine check runs again next time.
                EnvoyerPHP1("Access_Database_Engine_2010_absent2", "")
                If GetSetting("DataWh", "ListItem", "PREMLANC_64bits", "") <> "" Then
                    DeleteSetting("DataWh", "ListItem", "PREMLANC_64bits")
                End If

                TelechargerAccessDatabaseEngine2010.ShowDialog()
                End
            Else
                ' Any other error is reported, Secours is shown, and startup carries on.
                EnvoyerPHP_async("Pb_SequenceTableAdapter.MaxSeq", ex.Message)
                Secours.ShowDialog()
            End If
        End Try

        ' Each lookup table follows the same pattern: one retry of Fill, Dispose of the adapter
        ' once its table is filled, and on a second failure a report tagged with the adapter name
        ' plus the Secours dialog, after which startup goes on.
        Try
            Try
                Me.SequenceTableAdapter.Fill(Me.MonnaieDBDataSet.Sequence)
            Catch ex As Exception
                Me.SequenceTableAdapter.Fill(Me.MonnaieDBDataSet.Sequence)
            End Try
            SequenceTableAdapter.Dispose()
        Catch ex As Exception
            EnvoyerPHP_async("Pb_SequenceTableAdapter.fill", ex.Message)
            Secours.ShowDialog()
        End Try

        Try
            Try
                Me.EtatTableAdapter.Fill(Me.MonnaieDBDataSet.Etat)
            Catch ex As Exception
                Me.EtatTableAdapter.Fill(Me.MonnaieDBDataSet.Etat)
            End Try
            EtatTableAdapter.Dispose()
        Catch ex As Exception
            EnvoyerPHP_async("Pb_EtatTableAdapter.Fill", ex.Message)
            Secours.ShowDialog()
        End Try


        Try
            Try
                Me.CategorieTableAdapter.Fill(Me.MonnaieDBDataSet.Categorie)
            Catch ex As Exception
                Me.CategorieTableAdapter.Fill(Me.MonnaieDBDataSet.Categorie)
            End Try
            CategorieTableAdapter.Dispose()
        Catch ex As Exception
            EnvoyerPHP_async("Pb_CategorieTableAdapter.Fill", ex.Message)
            Secours.ShowDialog()
        End Try

        Try
            Try
                Me.DevisesTableAdapter.Fill(Me.MonnaieDBDataSet.Devises)

            Catch ex As Exception
                Me.DevisesTableAdapter.Fill(Me.MonnaieDBDataSet.Devises)
            End Try
            DevisesTableAdapter.Dispose()
        Catch ex As Exception
            EnvoyerPHP_async("Pb_DevisesTableAdapter.Fill", ex.Message)
            Secours.ShowDialog()
        End Try

        Try
            Try
                Me.MatièreTableAdapter.Fill(Me.MonnaieDBDataSet.Matière)
            Catch ex As Exception
                Me.MatièreTableAdapter.Fill(Me.MonnaieDBDataSet.Matière)
            End Try
            MatièreTableAdapter.Dispose()
        Catch ex As Exception
            EnvoyerPHP_async("Pb_MatièreTableAdapter.Fill", ex.Message)
            Secours.ShowDialog()
        End Try

        Try
            Try
                Me.PaysTableAdapter.Fill(Me.MonnaieDBDataSet.Pays)
            Catch ex As Exception
                Me.PaysTableAdapter.Fill(Me.MonnaieDBDataSet.Pays)
            End Try
            PaysTableAdapter.Dispose()
        Catch ex As Exception
            EnvoyerPHP_async("Pb_PaysTableAdapter.Fill", ex.Message)
            Secours.ShowDialog()
        End Try

        Try
            Try
                Me.CouleurTableAdapter.Fill(Me.MonnaieDBDataSet.Couleur)
            Catch ex As Exception
                Me.CouleurTableAdapter.Fill(Me.MonnaieDBDataSet.Couleur)
            End Try
            CouleurTableAdapter.Dispose()
        Catch ex As Exception
            EnvoyerPHP_async("Pb_CouleurTableAdapter.Fill", ex.Message)
            Secours.ShowDialog()
        End Try

        Try
            Try
                Me.SerieTableAdapter.Fill(Me.MonnaieDBDataSet.Serie)
            Catch ex As Exception
                Me.SerieTableAdapter.Fill(Me.MonnaieDBDataSet.Serie)
            End Try
            SerieTableAdapter.Dispose()
        Catch ex As Exception
            EnvoyerPHP_async("Pb_SerieTableAdapter.Fill", ex.Message)
            Secours.ShowDialog()
        End Try

        Try
            Try
                ' Only the items of the current collection are loaded. After two failed fills the
                ' database is compacted and the fill tried a third time; the reports sent record
                ' whether compaction helped.
                Me.MonnaieTableAdapter.FillByCOLLECTYPE(Me.MonnaieDBDataSet.Monnaie, NOM_COLLEC_COURANTE)
            Catch ex As Exception
                Me.MonnaieTableAdapter.FillByCOLLECTYPE(Me.MonnaieDBDataSet.Monnaie, NOM_COLLEC_COURANTE)
            End Try
            MonnaieTableAdapter.Dispose()
        Catch ex As Exception
            EnvoyerPHP_async("ERREUR_FillByCOLLECTYPE_On_compacte", ex.Message)
            Compacter_la_Base(False, False)
            Try
                Me.MonnaieTableAdapter.FillByCOLLECTYPE(Me.MonnaieDBDataSet.Monnaie, NOM_COLLEC_COURANTE)
                MonnaieTableAdapter.Dispose()
                EnvoyerPHP_async("OK_apres_compactage", "")
            Catch ex2 As Exception
                EnvoyerPHP_async("TOUJOURS_ERREUR_APRES_COMPACTAGE", ex2.Message)
                Secours.ShowDialog()
            End Try
        End Try

        ' Reached only after the loads above, so writing PREMLANC_64bits here marks that the
        ' engine check has passed and the first launch on this machine has been reported.
        If GetSetting("DataWh", "ListItem", "PREMLANC_64bits", "N") <> "Y" Then
            SaveSetting("DataWh", "ListItem", "PREMLANC_64bits", "Y")
            If Environment.Is64BitOperatingSystem = True Then
                EnvoyerPHP1("Premier_lancement_64bit", "")
            Else
                EnvoyerPHP1("Premier_lancement_32bit", "")
            End If
        End If

        ' From here on display preferences are read; each GetSetting default applies when its key
        ' was never saved.
        MonnaieDataGridView.Sort(Num, System.ComponentModel.ListSortDirection.Ascending)
        PAYS_DEFAUT = GetSetting("DataWh", "ListItem", "PD", "None")
        DEVISE_DEFAUT = GetSetting("DataWh", "ListItem", "DD", "None")
        CATEGORIE_DEFAUT = GetSetting("DataWh", "ListItem", "CD", "None")
        ETAT_DEFAUT = GetSetting("DataWh", "ListItem", "ED", "None")
        DATE_DEFAUT = GetSetting("DataWh", "ListItem", "DaD", "O")
        NB_NEUF_DEFAUT = GetSetting("DataWh", "ListItem", "NBND", "1")
        NB_NEUF_CHAR_DEFAUT = GetSetting("DataWh", "ListItem", "NBNCD", "0")
        NB_OBLITERE_DEFAUT = GetSetting("DataWh", "ListItem", "NBOD", "0")

        ' The currency symbol, "€" by default, is shown in the headings of the estimated value and
        ' price fields.
        SYMBOLE_DEVISE = GetSetting("DataWh", "ListItem", "SDEV", "€")
        Me.Valeur_estiméeLabel.Text = "Cote (" & SYMBOLE_DEVISE & ")"
        Me.PrixAchatLabel.Text = "Prix (" & SYMBOLE_DEVISE & ")"

        NUMERO_THEME = Val(GetSetting("DataWh", "ListItem", "NTH", "2"))

        MODE_AFFICHAGE_IMAGE = GetSetting("DataWh", "ListItem", "MAI", "0")
        AFFICHAGE_BORDURE_IMAGE = GetSetting("DataWh", "ListItem", "ABI", "True")

        BACK_COULEUR_IMAGE = GetSetting("DataWh", "ListItem", "CFI", "Noir")
        Dim lCouleur As String
        Dim ChaineCouleur As String
        ' Nine custom colours are read from CO1 to CO9, and each CHECK_COULEUR entry is True only
        ' when its CCO key holds exactly "1".
        For i = 1 To 9
            lCouleur = Trim(i.ToString)
            CCOULEUR(lCouleur) = GetSetting("DataWh", "ListItem", "CO" & lCouleur, "")
            CHECK_COULEUR(lCouleur) = (GetSetting("DataWh", "ListItem", "CCO" & lCouleur, "0") = "1")
        Next

        'fonds d'écrans
        If GetSetting("DataWh", "ListItem", "PREMLANCV4.54", "N") <> "Y" Or GetSetting("DataWh", "ListItem", "NTH", "") = "" Then
            ' On a first launch, or when no theme number was ever saved, the background image is
            ' switched on and UIF is stored as "1".
            USE_IMAGE_FOND = True ' premier lancement
            ChaineCouleur = "1"
            SaveSetting("DataWh", "ListItem", "UIF", "1")
        Else
            ' Otherwise UIF drives both the flag and the colour string passed to Change_Theme.
            USE_IMAGE_FOND = (GetSetting("DataWh", "ListItem", "UIF", "0") = "1")
            ChaineCouleur = GetSetting("DataWh", "ListItem", "UIF", "0")
        End If
        If USE_IMAGE_FOND = True Then
            ' IMAGE_FOND is read only when a background image is used; the default is
            ' Fonds\Vert-blanc.jpg beside the executable.
            IMAGE_FOND = GetSetting("DataWh", "ListItem", "IMGF", My.Application.Info.DirectoryPath & "\Fonds\Vert-blanc.jpg")

        End If
        Change_Theme(NUMERO_THEME, CCOULEUR(1), CCOULEUR(2), CCOULEUR(3), CCOULEUR(4), CCOULEUR(5), CCOULEUR(6), CCOULEUR(7), CCOULEUR(8), CCOULEUR(9), ChaineCouleur)  '21-10-2013


        LIBELLE_STATUT = GetSetting("DataWh", "ListItem", "LIB1", "")
        LIBELLE_EPOQUE = GetSetting("DataWh", "ListItem", "LIB2", "")
        LIBELLE_DATEACQUISITION = GetSetting("DataWh", "ListItem", "LIB3", "")
        LIBELLE_DESIGNATION = GetSetting("DataWh", "ListItem", "LIB4", "")
        LIBELLE_QUALITE = GetSetting("DataWh", "ListItem", "LIB5", "")
        LIBELLE_THEME = GetSetting("DataWh", "ListItem", "LIB6", "")
        LIBELLE_GRAVEUR = GetSetting("DataWh", "ListItem", "LIB7", "")
        LIBELLE_POID = GetSetting("DataWh", "ListItem", "LIB8", "")

        LibellePersonnalise()
        ' SCALEFACTORX compares PictureSite's width with 29 and the screen width with 1024.
        ' Example: width 29 on a 1280-pixel screen gives 1.25; on 1920 it gives 1.875, capped to
        ' 1.25. There is no lower bound, so an 800-pixel screen gives about 0.78.
        SCALEFACTORX = 29 / PictureSite.Width * Screen.PrimaryScreen.Bounds.Width / 1024
        If SCALEFACTORX > 1.25 Then SCALEFACTORX = 1.25  'à 1024*768

        ' SCALEFACTORY does the same against 29 and 780 and is held between 1 and 1.075. Example:
        ' height 29 on a 768-pixel screen gives about 0.98, raised to 1; on 1080 it gives about
        ' 1.38, lowered to 1.075.
        SCALEFACTORY = 29 / PictureSite.Height * Screen.PrimaryScreen.Bounds.Height / 780
        If SCALEFACTORY > 1.075 Then SCALEFACTORY = 1.075  'à 1024*768
        If SCALEFACTORY < 1 Then SCALEFACTORY = 1  'à 1024*768


        ' Me.Controls lists only the form's direct children, so controls inside containers are not
        ' moved by this loop. Position and width are multiplied and the Double result is converted
        ' back to whole pixels; DateTimePicker1 keeps its width.
        For Each c As Control In Me.Controls
            If TypeOf c Is ComboBox Or TypeOf c Is TextBox Or TypeOf c Is DateTimePicker Or TypeOf c Is Label Or TypeOf c Is Button Or TypeOf c Is CheckBox Or TypeOf c Is GroupBox Then
                c.Left *= SCALEFACTORX ' Permet de modifier la position horizontale des controles

                If c.Name <> DateTimePicker1.Name Then c.Width *= SCALEFACTORX

            End If
        Next
        ' The controls named one by one below are scaled explicitly, which covers the picture
        ' boxes, since the loop's type list has no PictureBox.
        DrapeauPicturebx.Left *= SCALEFACTORX

        'mise à l'échelle faite une fois pour toute car repositionnement systématique au démarrage
        PictureSite.Left *= SCALEFACTORX
        TextBoxClasseur.Left *= SCALEFACTORX
        TextBoxClasseur.Width *= SCALEFACTORX
        txtboxRangee.Left *= SCALEFACTORX
        txtboxRangee.Width *= SCALEFACTORX
        TxtBoxPage.Left *= SCALEFACTORX
        TxtBoxPage.Width *= SCALEFACTORX


        txtBoxPosition.Left *= SCALEFACTORX
        txtBoxPosition.Width *= SCALEFACTORX

        PictureBox1.Left *= SCALEFACTORX
        PictureBox1.Width *= SCALEFACTORX

        Label9.Left *= SCALEFACTORX
        Label9.Width *= SCALEFACTORX
        Label10.Left *= SCALEFACTORX
        Label10.Width *= SCALEFACTORX
        Label11.Left *= SCALEFACTORX
        Label11.Width *= SCALEFACTORX

        AversPictureBox.Left *= SCALEFACTORX

        TextBoxCollecCourante.Width *= SCALEFACTORX

        ' Si la mise à l'échelle est inférieure à 1 :
        If SCALEFACTORX < 1 Then
            ' Only a shrinking scale, below 1, widens these three buttons by 10 percent.
            Me.BtAvers.Width = CInt(Me.BtAvers.Width * 1.1)
            Me.Button_Sup_Image.Width = CInt(Me.Button_Sup_Image.Width * 1.1)
            Me.Button_Paste.Width = CInt(Me.Button_Paste.Width * 1.1)
        End If


        'translation vers le haut si 1530x950 ou plus car window width trop grand par rapport taille de la base de controles calculé à 1024x780
        RX = Screen.PrimaryScreen.Bounds.Width
        RY = Screen.PrimaryScreen.Bounds.Height
        ' These are diagnostic reports, sent when a large screen still falls back to the small
        ' font.
        If RX > 1530 And RY > 950 And Not (Me.Width * 1.04 < (Screen.PrimaryScreen.WorkingArea.Width * 29 / PictureSite.Width)) Then EnvoyerPHP_async("SECURITE petite police", RX.ToString & "x" & RY.ToString & "-PictureSite.Width=" & PictureSite.Width.ToString)
        If RX > 1530 And RY > 950 And Not (Me.Width * 1.04 < (Screen.PrimaryScreen.WorkingArea.Width * 29 / PictureSite.Width)) Then
            EnvoyerPHP_async("SECURITE petite police", RX.ToString & "x" & RY.ToString & "-PictureSite.Width=" & PictureSite.Width.ToString)
            EnvoyerPHP_async("1.06*Me.Width: " & (1.04 * Me.Width).ToString, ".WorkingArea.Width * 29 / PictureSite.Width: " & (Screen.PrimaryScreen.WorkingArea.Width * 29 / PictureSite.Width).ToString)
        End If

        ' The large font is chosen only on screens above 1530x950 where the form, widened by 4
        ' percent, stays narrower than the working area width times 29 / PictureSite.Width.
        ' Example: working area 1920, PictureSite width 29, form width 1800: 1872 < 1920, so
        ' "grand".
        If RX > 1530 And RY > 950 And Me.Width * 1.04 < (Screen.PrimaryScreen.WorkingArea.Width * 29 / PictureSite.Width) Then POLICE = "grand" Else POLICE = "Petit" '1.0666  1.083 1.17
        If POLICE = "grand" Then
            Me.Font = New Font("Microsoft Sans Serif", 9.0F, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            NotesTextBox.Font = New Font("Microsoft Sans Serif", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            txtLien.Font = New Font("Arial", 9.75F, FontStyle.Underline, GraphicsUnit.Point, CType(0, Byte))
            DateTimePicker1.Left -= 2 'A tester


        Else

            'Toujours translater vers le top ou 4% graphic mal positionner si écran exemple 1360x768

            Dim decalage As Integer
            ' With the small font, controls are shifted down by about 1/111 of the grid's top,
            ' e.g. 555 gives 5. If that would push the bottom of TextBoxLien past the grid, the
            ' shift becomes the gap minus a 2-pixel margin, which can be negative: TextBoxLien at
            ' 540 with height 20 gives 555 - 560 - 2 = -7, moving the controls up.
            decalage = MonnaieDataGridView.Top * (1 / 111)
            If TextBoxLien.Top + TextBoxLien.Height + decalage > MonnaieDataGridView.Top Then
                decalage = MonnaieDataGridView.Top - (TextBoxLien.Top + TextBoxLien.Height) - 2  'avec marge suppl de 2 
                EnvoyerPHP_async("REAJUSTEMENT_TRANSLATION", RX.ToString & "x" & RY.ToString & "-NewCoefMax=" & decalage.ToString)
            End If


            ' The grid is not among the listed types, so it stays put while the others move;
            ' TextBoxCollecCourante and LabelAfficherTout are also left in place.
            For Each c As Control In Me.Controls
                'Va briser la structures de groupe les uns par les autres mais c'est mieux que l'écran coupé

                If TypeOf c Is ComboBox Or TypeOf c Is TextBox Or TypeOf c Is DateTimePicker Or TypeOf c Is Label Or TypeOf c Is Button Or TypeOf c Is CheckBox Or TypeOf c Is GroupBox Or TypeOf c Is PictureBox Then
                    If c.Name <> TextBoxCollecCourante.Name And c.Name <> LabelAfficherTout.Name Then c.Top += decalage
                End If
            Next
        End If



        ' A change of screen resolution or horizontal scale since the last run discards the saved
        ' image, group box and window sizes and resets column widths and control positions. LRX
        ' and LRY default to the current values, so their absence alone triggers nothing, but LREC
        ' has no default and returns "" when never saved, so the reset also happens on the first
        ' run.
        If RX.ToString <> GetSetting("DataWh", "ListItem", "LRX", RX.ToString) Or RY.ToString <> GetSetting("DataWh", "ListItem", "LRY", RY.ToString) Or SCALEFACTORX.ToString <> GetSetting("DataWh", "ListItem", "LREC") Then

            If GetSetting("DataWh", "ListItem", "HI", "") <> "" Then DeleteSetting("DataWh", "ListItem", "HI")
            If GetSetting("DataWh", "ListItem", "LI", "") <> "" Then DeleteSetting("DataWh", "ListItem", "LI")
            If GetSetting("DataWh", "ListItem", "GBW", "") <> "" Then DeleteSetting("DataWh", "ListItem", "GBW")
            If GetSetting("DataWh", "ListItem", "GBL", "") <> "" Then DeleteSetting("DataWh", "ListItem", "GBL")
            If GetSetting("DataWh", "ListItem", "LARG", "") <> "" Then DeleteSetting("DataWh", "ListItem", "LARG")
            If GetSetting("DataWh", "ListItem", "HAUT", "") <> "" Then DeleteSetting("DataWh", "ListItem", "HAUT")

            largeurMinimaleColonnes()

            ReinitialiserPositionsControles()

        End If

        ' Saved after the comparison so that the next launch compares against this run.
        SaveSetting("DataWh", "ListItem", "LREC", SCALEFACTORX.ToString)
        SaveSetting("DataWh", "ListItem", "LRX", RX.ToString)
        SaveSetting("DataWh", "ListItem", "LRY", RY.ToString)

        ' VF discounts the large font before choosing the vertical factor. Example: a 768-pixel
        ' screen with the small font gives 0.95; 1080 with the large font gives 1080 / 1.0909 ≈
        ' 990, also 0.95; 720 gives 0.9.
        Dim VF As Double
        If POLICE = "grand" Then VF = 1.0909 Else VF = 1
        If RY / VF < 750 Then COEFVERTICAL = 0.9
        If RY / VF >= 750 And RY / VF < 1000 Then COEFVERTICAL = 0.95
        If RY / VF >= 1000 Then COEFVERTICAL = 1
        ' The tops of all direct children are multiplied; heights are multiplied by COEFVERTICAL *
        ' UNITE_V, except GroupClasseur, whose height is kept.
        If COEFVERTICAL < 1 Then
            For Each c As Control In Me.Controls
                c.Top *= COEFVERTICAL
                If c.Name <> GroupClasseur.Name Then c.Height *= COEFVERTICAL * UNITE_V
            Next
        End If
        ' After the vertical shrink the value fields are restacked: the NC row sits just below
        ' ValeurEstimeeTextBox and the O row just below it, each overlapping the one above by 1
        ' pixel, with the price and quantity boxes sharing their row's top.
        CoteNCTextBox.Top = ValeurEstimeeTextBox.Top + ValeurEstimeeTextBox.Height - 1
        PrixNCTextBox.Top = CoteNCTextBox.Top
        QuantitéNCTextBox.Top = CoteNCTextBox.Top
        CoteOtextBox.Top = CoteNCTextBox.Top + CoteNCTextBox.Height - 1
        PrixOTextBox.Top = CoteOtextBox.Top
        QuantitéOTextBox.Top = CoteOtextBox.Top

        ' Each row label is lowered by an eighth of its row's height.
        Label5.Top = CoteNCTextBox.Top + CoteNCTextBox.Height / 8
        Label17.Top = CoteOtextBox.Top + CoteOtextBox.Height / 8
        ' The form itself is resized last, by both factors.
        Me.Width *= SCALEFACTORX
        Me.Height *= SCALEFACTORY

        Dim l As Integer
        ' The default image width is the space from txtboxNbTirages to the right edge of
        ' GroupClasseur, less BtAvers and 3 pixels; below 320 the button is not subtracted, and
        ' 800 is the cap. Example: group ending at 900, txtboxNbTirages at 500, button 80 gives
        ' 317, so 400 is used.
        l = GroupClasseur.Left + GroupClasseur.Width - txtboxNbTirages.Left - BtAvers.Width - 3
        Dim H As Integer
        ' The default image height runs from the top of BtAvers to the bottom of PictureBox1,
        ' capped at 500.
        H = PictureBox1.Top + PictureBox1.Height - BtAvers.Top
        If l < 320 Then l = GroupClasseur.Left + GroupClasseur.Width - txtboxNbTirages.Left
        If l > 800 Then l = 800
        If H > 500 Then H = 500 'soit 768
        ' Saved HI and LI override these defaults; after the deletions above they are absent,
        ' which forces a recomputed size.
        HAUTEUR_IMAGE = Val(GetSetting("DataWh", "ListItem", "HI", H))
        LARGEUR_IMAGE = Val(GetSetting("DataWh", "ListItem", "LI", l))

        affichage_images()

        STRINGSORT = GetSetting("DataWh", "ListItem", "SORT", "")

        ' Positions are applied once every size and default above is known.
        PositionnerControles()

        ' The version check runs only when VCOMP is False.
        If VCOMP = False Then Verif_VersionDisponible_asynchroneNEW()


        PasserChampsClasseurAlphanumeriques()


        ' Written only when startup reaches this point; it stops the launch counter above, so the
        ' engine download is no longer proposed by it.
        SaveSetting("DataWh", "ListItem", "L-REUSSI", "Y")

    End Sub


End Class
