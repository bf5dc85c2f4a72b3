Partial Class Accueil
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Accueil))
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.IDLabel = New System.Windows.Forms.Label()
        Me.PaysLabel = New System.Windows.Forms.Label()
        Me.DevisesLabel = New System.Windows.Forms.Label()
        Me.AnnéeLabel = New System.Windows.Forms.Label()
        Me.Valeur_facialeLabel = New System.Windows.Forms.Label()
        Me.Valeur_estiméeLabel = New System.Windows.Forms.Label()
        Me.MatièreLabel = New System.Windows.Forms.Label()
        Me.EpoqueLabel = New System.Windows.Forms.Label()
        Me.NotesLabel = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.MsQuitter = New System.Windows.Forms.MenuStrip()
        Me.FichierToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NouveauToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaisirManuellementToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImporterDepuisInternetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImporterDepuisLaBaseInterneToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.SupprimerFicheToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EnregistrerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopierToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopierDansLaCollectionCouranteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DéplacerDansUneAutreCollectionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem12 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem13 = New System.Windows.Forms.ToolStripSeparator()
        Me.ImprimerLaFicheCouranteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImprimerLesFichesDeLaListeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.AperçuAvantImpressionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImprimerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem11 = New System.Windows.Forms.ToolStripSeparator()
        Me.ImporterDepuisUnFichierExcelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImporterDepuisOpenOfficeCalcToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.QuitterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CollectionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NouvelleCollectionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripSeparator()
        Me.OuvrirUneCollectionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripSeparator()
        Me.RenommerUneCollectionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SupprimerUneCollectionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripSeparator()
        Me.RéinitialiserLaBaseDeDonnéeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MiseÀJourToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PersonnaliserToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ParametresToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ValeursParDéfautToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LibéllésPersonnalisésToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FiltresParDéfautToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DossierBaseDeDonnéesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AdministrationDesDonnéesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PaysToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MatièreToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SériesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CouleurToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CatégorieToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EtatToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeviseToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImagesMToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TableauRécapitulatifToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator()
        Me.GénérerCatalogueEnLigneToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem19 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExporterVersExcelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExporterVersexcelToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExporterVersOpenOfficeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.CompacterLaBaseDeDonnéesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem17 = New System.Windows.Forms.ToolStripSeparator()
        Me.RestaurerLaBaseDeDonnéeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SQLQueryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RechercherToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ParChampsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FiltresCumulatifsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RéappliquerDerniereRechercheToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RéappliquerDerniertriMulticolonneToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AfficherToutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BaseInterneToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExplorerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VérifierLaPrésenceDuneNouvelleVersionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SupprimerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CommanderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DéverrouillageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SupportTechniqueToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AideToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SommaireToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripSeparator()
        Me.FAQToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem16 = New System.Windows.Forms.ToolStripSeparator()
        Me.ÀproposdeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MonnaieBindingNavigator = New System.Windows.Forms.BindingNavigator(Me.components)
        Me.MonnaieBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.MonnaieDBDataSet = New Collec.MonnaieDBDataSet()
        Me.BindingNavigatorCountItem = New System.Windows.Forms.ToolStripLabel()
        Me.BindingNavigatorMoveFirstItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorMovePreviousItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.BindingNavigatorPositionItem = New System.Windows.Forms.ToolStripTextBox()
        Me.BindingNavigatorSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.BindingNavigatorMoveNextItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorMoveLastItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton12 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton11 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.BindingNavigatorAddNewItem = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.BindingNavigatorDeleteItem = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.MonnaieBindingNavigatorSaveItem = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton7 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton10 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSplitButton1 = New System.Windows.Forms.ToolStripSplitButton()
        Me.GénérerCatalogueHtmlToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem14 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem15 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripSplitButton()
        Me.RechercheSimpleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RechercheMulticritèreToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripButton6 = New System.Windows.Forms.ToolStripButton()
        Me.IDTextBox = New System.Windows.Forms.TextBox()
        Me.PaysComboBox = New System.Windows.Forms.ComboBox()
        Me.PaysBindingSource2 = New System.Windows.Forms.BindingSource(Me.components)
        Me.DevisesComboBox = New System.Windows.Forms.ComboBox()
        Me.DevisesBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.AnnéeTextBox = New System.Windows.Forms.TextBox()
        Me.Valeur_facialeTextBox = New System.Windows.Forms.TextBox()
        Me.MatièreComboBox = New System.Windows.Forms.ComboBox()
        Me.MatièreBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.CouleurComboBox = New System.Windows.Forms.ComboBox()
        Me.CouleurBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.NotesTextBox = New System.Windows.Forms.TextBox()
        Me.MonnaieDataGridView = New System.Windows.Forms.DataGridView()
        Me.Num = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NamePossession = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Percee = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.NamePays = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Particularité = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NameAnnee = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Diametre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Serie_timbre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Categorie = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NAmeMatiere = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Poid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NameDevise = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Etat = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Epoque = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Graveur = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DateAcquisition = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NbTirage = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Classeur = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Page = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Rangee = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Position = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Lien = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Notes = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PrixAchat = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NameQuantite = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PrixAchatNC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.QtiteNC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PrixAchatO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.QtiteO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.AversPictureBox = New System.Windows.Forms.PictureBox()
        Me.ContextMenuStripAvers = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem24 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CollerLimageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SupprimerLimageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RechercherLimageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChargerLimageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TextBoxCollecCourante = New System.Windows.Forms.TextBox()
        Me.ButtonEditer = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.PictureSite = New System.Windows.Forms.PictureBox()
        Me.BtAvers = New System.Windows.Forms.Button()
        Me.Button_Sup_Image = New System.Windows.Forms.Button()
        Me.Button_Paste = New System.Windows.Forms.Button()
        Me.PictureBoxSearch = New System.Windows.Forms.PictureBox()
        Me.TextBoxSearch = New System.Windows.Forms.TextBox()
        Me.MyPrintDocument = New System.Drawing.Printing.PrintDocument()
        Me.QuantitéTextBox = New System.Windows.Forms.TextBox()
        Me.DrapeauPicturebx = New System.Windows.Forms.PictureBox()
        Me.txtBoxPosition = New System.Windows.Forms.TextBox()
        Me.txtboxRangee = New System.Windows.Forms.TextBox()
        Me.TxtBoxPage = New System.Windows.Forms.TextBox()
        Me.txtboxPoid = New System.Windows.Forms.TextBox()
        Me.TxtboxDiametre = New System.Windows.Forms.TextBox()
        Me.CheckBoxPossession = New System.Windows.Forms.CheckBox()
        Me.CheckBoxPercee = New System.Windows.Forms.CheckBox()
        Me.TextBoxClasseur = New System.Windows.Forms.TextBox()
        Me.ComboBoxCategorie = New System.Windows.Forms.ComboBox()
        Me.CategorieBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.TextBoxParticularite = New System.Windows.Forms.TextBox()
        Me.ComboBoxEtat = New System.Windows.Forms.ComboBox()
        Me.EtatBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.TextBoxGraveur = New System.Windows.Forms.TextBox()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.TxtBoxDateAcq = New System.Windows.Forms.TextBox()
        Me.ValeurEstimeeTextBox = New System.Windows.Forms.TextBox()
        Me.GroupClasseur = New System.Windows.Forms.GroupBox()
        Me.ValTot = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TsUserConnecte = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel5 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripNbTotal = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel6 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel7 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripNbPossede = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel4 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripTbTotalCollection = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel8 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripPrixTotal = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripButton8 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton9 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripNewVersionDispo = New System.Windows.Forms.ToolStripStatusLabel()
        Me.PrixAchatTextBox = New System.Windows.Forms.TextBox()
        Me.PrixAchatLabel = New System.Windows.Forms.Label()
        Me.txtboxNbTirages = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.CoteNCTextBox = New System.Windows.Forms.TextBox()
        Me.CoteOtextBox = New System.Windows.Forms.TextBox()
        Me.PrixNCTextBox = New System.Windows.Forms.TextBox()
        Me.PrixOTextBox = New System.Windows.Forms.TextBox()
        Me.QuantitéNCTextBox = New System.Windows.Forms.TextBox()
        Me.QuantitéOTextBox = New System.Windows.Forms.TextBox()
        Me.LabelAfficherTout = New System.Windows.Forms.Label()
        Me.psd = New System.Windows.Forms.PageSetupDialog()
        Me.pDoc = New System.Drawing.Printing.PrintDocument()
        Me.pPreview = New System.Windows.Forms.PrintPreviewDialog()
        Me.txtLien = New System.Windows.Forms.Label()
        Me.TextBoxLien = New System.Windows.Forms.TextBox()
        Me.ComboSerie = New System.Windows.Forms.ComboBox()
        Me.BindingSourceSerie = New System.Windows.Forms.BindingSource(Me.components)
        Me.Label18 = New System.Windows.Forms.Label()
        Me.DataDBDataSet = New Collec.DataDBDataSet()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.DevisesBindingSource1 = New System.Windows.Forms.BindingSource(Me.components)
        Me.PaysBindingSource1 = New System.Windows.Forms.BindingSource(Me.components)
        Me.DateBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.MonnaieTableAdapter = New Collec.MonnaieDBDataSetTableAdapters.MonnaieTableAdapter()
        Me.PaysBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.PaysTableAdapter = New Collec.MonnaieDBDataSetTableAdapters.PaysTableAdapter()
        Me.DevisesTableAdapter = New Collec.MonnaieDBDataSetTableAdapters.DevisesTableAdapter()
        Me.MatièreTableAdapter = New Collec.MonnaieDBDataSetTableAdapters.MatièreTableAdapter()
        Me.CouleurTableAdapter = New Collec.MonnaieDBDataSetTableAdapters.CouleurTableAdapter()
        Me.DateTableAdapter = New Collec.MonnaieDBDataSetTableAdapters.DateTableAdapter()
        Me.CategorieTableAdapter = New Collec.MonnaieDBDataSetTableAdapters.CategorieTableAdapter()
        Me.EtatTableAdapter = New Collec.MonnaieDBDataSetTableAdapters.EtatTableAdapter()
        Me.SequenceBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.SequenceTableAdapter = New Collec.MonnaieDBDataSetTableAdapters.SequenceTableAdapter()
        Me.SerieTableAdapter = New Collec.MonnaieDBDataSetTableAdapters.SerieTableAdapter()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.ContextMenuDrapeau = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem23 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem25 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.SupprimerTSMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem27 = New System.Windows.Forms.ToolStripSeparator()
        Me.DupliquerTSMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeplacerTSMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.TransfererTSMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem18 = New System.Windows.Forms.ToolStripSeparator()
        Me.RechercherLimageToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Button13 = New System.Windows.Forms.Button()
        Me.MsQuitter.SuspendLayout()
        CType(Me.MonnaieBindingNavigator, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MonnaieBindingNavigator.SuspendLayout()
        CType(Me.MonnaieBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MonnaieDBDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PaysBindingSource2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DevisesBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MatièreBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CouleurBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MonnaieDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AversPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStripAvers.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureSite, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxSearch, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DrapeauPicturebx, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CategorieBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EtatBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupClasseur.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        CType(Me.BindingSourceSerie, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataDBDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DevisesBindingSource1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PaysBindingSource1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DateBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PaysBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SequenceBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuDrapeau.SuspendLayout()
        Me.ContextMenuStrip2.SuspendLayout()
        Me.SuspendLayout()
        '
        'IDLabel
        '
        Me.IDLabel.AutoSize = True
        Me.IDLabel.BackColor = System.Drawing.Color.Transparent
        Me.IDLabel.ForeColor = System.Drawing.Color.Blue
        Me.IDLabel.Location = New System.Drawing.Point(7, 79)
        Me.IDLabel.Name = "IDLabel"
        Me.IDLabel.Size = New System.Drawing.Size(73, 13)
        Me.IDLabel.TabIndex = 5
        Me.IDLabel.Text = "Numéro Fiche"
        Me.IDLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'PaysLabel
        '
        Me.PaysLabel.AutoSize = True
        Me.PaysLabel.BackColor = System.Drawing.Color.Transparent
        Me.PaysLabel.ForeColor = System.Drawing.Color.Sienna
        Me.PaysLabel.Location = New System.Drawing.Point(9, 127)
        Me.PaysLabel.Name = "PaysLabel"
        Me.PaysLabel.Size = New System.Drawing.Size(30, 13)
        Me.PaysLabel.TabIndex = 7
        Me.PaysLabel.Text = "Pays"
        '
        'DevisesLabel
        '
        Me.DevisesLabel.AutoSize = True
        Me.DevisesLabel.BackColor = System.Drawing.Color.Transparent
        Me.DevisesLabel.ForeColor = System.Drawing.Color.Maroon
        Me.DevisesLabel.Location = New System.Drawing.Point(7, 287)
        Me.DevisesLabel.Name = "DevisesLabel"
        Me.DevisesLabel.Size = New System.Drawing.Size(94, 13)
        Me.DevisesLabel.TabIndex = 9
        Me.DevisesLabel.Text = "Mode d'impression"
        '
        'AnnéeLabel
        '
        Me.AnnéeLabel.AutoSize = True
        Me.AnnéeLabel.BackColor = System.Drawing.Color.Transparent
        Me.AnnéeLabel.ForeColor = System.Drawing.Color.Blue
        Me.AnnéeLabel.Location = New System.Drawing.Point(345, 81)
        Me.AnnéeLabel.Name = "AnnéeLabel"
        Me.AnnéeLabel.Size = New System.Drawing.Size(38, 13)
        Me.AnnéeLabel.TabIndex = 11
        Me.AnnéeLabel.Text = "Année"
        '
        'Valeur_facialeLabel
        '
        Me.Valeur_facialeLabel.AutoSize = True
        Me.Valeur_facialeLabel.BackColor = System.Drawing.Color.Transparent
        Me.Valeur_facialeLabel.ForeColor = System.Drawing.Color.SaddleBrown
        Me.Valeur_facialeLabel.Location = New System.Drawing.Point(204, 181)
        Me.Valeur_facialeLabel.Name = "Valeur_facialeLabel"
        Me.Valeur_facialeLabel.Size = New System.Drawing.Size(71, 13)
        Me.Valeur_facialeLabel.TabIndex = 13
        Me.Valeur_facialeLabel.Text = "Valeur faciale"
        '
        'Valeur_estiméeLabel
        '
        Me.Valeur_estiméeLabel.BackColor = System.Drawing.Color.Transparent
        Me.Valeur_estiméeLabel.ForeColor = System.Drawing.Color.Blue
        Me.Valeur_estiméeLabel.Location = New System.Drawing.Point(417, 343)
        Me.Valeur_estiméeLabel.Name = "Valeur_estiméeLabel"
        Me.Valeur_estiméeLabel.Size = New System.Drawing.Size(50, 13)
        Me.Valeur_estiméeLabel.TabIndex = 15
        Me.Valeur_estiméeLabel.Text = "Cote"
        '
        'MatièreLabel
        '
        Me.MatièreLabel.AutoSize = True
        Me.MatièreLabel.BackColor = System.Drawing.Color.Transparent
        Me.MatièreLabel.ForeColor = System.Drawing.Color.Blue
        Me.MatièreLabel.Location = New System.Drawing.Point(413, 287)
        Me.MatièreLabel.Name = "MatièreLabel"
        Me.MatièreLabel.Size = New System.Drawing.Size(40, 13)
        Me.MatièreLabel.TabIndex = 17
        Me.MatièreLabel.Text = "Thème"
        '
        'EpoqueLabel
        '
        Me.EpoqueLabel.AutoSize = True
        Me.EpoqueLabel.BackColor = System.Drawing.Color.Transparent
        Me.EpoqueLabel.ForeColor = System.Drawing.Color.Blue
        Me.EpoqueLabel.Location = New System.Drawing.Point(9, 231)
        Me.EpoqueLabel.Name = "EpoqueLabel"
        Me.EpoqueLabel.Size = New System.Drawing.Size(75, 13)
        Me.EpoqueLabel.TabIndex = 19
        Me.EpoqueLabel.Text = "Type de poste"
        '
        'NotesLabel
        '
        Me.NotesLabel.AutoSize = True
        Me.NotesLabel.BackColor = System.Drawing.Color.Transparent
        Me.NotesLabel.ForeColor = System.Drawing.Color.Blue
        Me.NotesLabel.Location = New System.Drawing.Point(9, 339)
        Me.NotesLabel.Name = "NotesLabel"
        Me.NotesLabel.Size = New System.Drawing.Size(73, 13)
        Me.NotesLabel.TabIndex = 21
        Me.NotesLabel.Text = "Commentaires"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(93, 55)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(44, 13)
        Me.Label11.TabIndex = 105
        Me.Label11.Text = "Position"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(8, 55)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(45, 13)
        Me.Label10.TabIndex = 103
        Me.Label10.Text = "Rangée"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(93, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(32, 13)
        Me.Label9.TabIndex = 101
        Me.Label9.Text = "Page"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.ForeColor = System.Drawing.Color.Blue
        Me.Label8.Location = New System.Drawing.Point(204, 289)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(53, 13)
        Me.Label8.TabIndex = 99
        Me.Label8.Text = "Dentelure"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.ForeColor = System.Drawing.Color.Blue
        Me.Label7.Location = New System.Drawing.Point(436, 181)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(54, 13)
        Me.Label7.TabIndex = 97
        Me.Label7.Text = "Couleur(s)"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.ForeColor = System.Drawing.Color.Blue
        Me.Label6.Location = New System.Drawing.Point(625, 286)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(101, 13)
        Me.Label6.TabIndex = 95
        Me.Label6.Text = "Ref/Num catalogue"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.ForeColor = System.Drawing.Color.Blue
        Me.Label12.Location = New System.Drawing.Point(454, 80)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(35, 13)
        Me.Label12.TabIndex = 108
        Me.Label12.Text = "Statut"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.ForeColor = System.Drawing.Color.Blue
        Me.Label13.Location = New System.Drawing.Point(9, 181)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(84, 13)
        Me.Label13.TabIndex = 110
        Me.Label13.Text = "Date Acquisition"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.ForeColor = System.Drawing.Color.Blue
        Me.Label14.Location = New System.Drawing.Point(205, 130)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(63, 13)
        Me.Label14.TabIndex = 112
        Me.Label14.Text = "Désignation"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.ForeColor = System.Drawing.Color.Blue
        Me.Label15.Location = New System.Drawing.Point(623, 341)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(40, 13)
        Me.Label15.TabIndex = 114
        Me.Label15.Text = "Qualité"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.ForeColor = System.Drawing.Color.Blue
        Me.Label16.Location = New System.Drawing.Point(294, 181)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(38, 13)
        Me.Label16.TabIndex = 117
        Me.Label16.Text = "Auteur"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.ForeColor = System.Drawing.Color.Blue
        Me.Label3.Location = New System.Drawing.Point(531, 343)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(55, 13)
        Me.Label3.TabIndex = 62
        Me.Label3.Text = "Quantité"
        '
        'MsQuitter
        '
        Me.MsQuitter.BackColor = System.Drawing.SystemColors.Menu
        Me.MsQuitter.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FichierToolStripMenuItem, Me.CollectionToolStripMenuItem, Me.MiseÀJourToolStripMenuItem, Me.ToolStripMenuItem1, Me.RechercherToolStripMenuItem, Me.BaseInterneToolStripMenuItem, Me.CommanderToolStripMenuItem, Me.AideToolStripMenuItem})
        Me.MsQuitter.Location = New System.Drawing.Point(0, 0)
        Me.MsQuitter.Name = "MsQuitter"
        Me.MsQuitter.Size = New System.Drawing.Size(989, 27)
        Me.MsQuitter.TabIndex = 0
        Me.MsQuitter.Text = "MenuStrip1"
        '
        'FichierToolStripMenuItem
        '
        Me.FichierToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NouveauToolStripMenuItem, Me.toolStripSeparator, Me.SupprimerFicheToolStripMenuItem, Me.EnregistrerToolStripMenuItem, Me.CopierToolStripMenuItem, Me.ToolStripMenuItem3, Me.ToolStripMenuItem12, Me.ToolStripMenuItem10, Me.ToolStripMenuItem13, Me.ImprimerLaFicheCouranteToolStripMenuItem, Me.ImprimerLesFichesDeLaListeToolStripMenuItem, Me.toolStripSeparator1, Me.AperçuAvantImpressionToolStripMenuItem, Me.ImprimerToolStripMenuItem, Me.ToolStripMenuItem11, Me.ImporterDepuisUnFichierExcelToolStripMenuItem, Me.ImporterDepuisOpenOfficeCalcToolStripMenuItem, Me.ToolStripSeparator6, Me.QuitterToolStripMenuItem})
        Me.FichierToolStripMenuItem.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FichierToolStripMenuItem.Name = "FichierToolStripMenuItem"
        Me.FichierToolStripMenuItem.Size = New System.Drawing.Size(52, 23)
        Me.FichierToolStripMenuItem.Text = "&Fiche"
        '
        'NouveauToolStripMenuItem
        '
        Me.NouveauToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SaisirManuellementToolStripMenuItem, Me.ImporterDepuisInternetToolStripMenuItem, Me.ImporterDepuisLaBaseInterneToolStripMenuItem})
        Me.NouveauToolStripMenuItem.ForeColor = System.Drawing.SystemColors.ControlText
        Me.NouveauToolStripMenuItem.Image = CType(resources.GetObject("NouveauToolStripMenuItem.Image"), System.Drawing.Image)
        Me.NouveauToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.NouveauToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.NouveauToolStripMenuItem.Name = "NouveauToolStripMenuItem"
        Me.NouveauToolStripMenuItem.Size = New System.Drawing.Size(294, 38)
        Me.NouveauToolStripMenuItem.Text = "&Nouvelle Fiche"
        '
        'SaisirManuellementToolStripMenuItem
        '
        Me.SaisirManuellementToolStripMenuItem.Image = CType(resources.GetObject("SaisirManuellementToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SaisirManuellementToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.SaisirManuellementToolStripMenuItem.Name = "SaisirManuellementToolStripMenuItem"
        Me.SaisirManuellementToolStripMenuItem.Size = New System.Drawing.Size(282, 44)
        Me.SaisirManuellementToolStripMenuItem.Text = "Saisir manuellement"
        '
        'ImporterDepuisInternetToolStripMenuItem
        '
        Me.ImporterDepuisInternetToolStripMenuItem.Image = CType(resources.GetObject("ImporterDepuisInternetToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ImporterDepuisInternetToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ImporterDepuisInternetToolStripMenuItem.Name = "ImporterDepuisInternetToolStripMenuItem"
        Me.ImporterDepuisInternetToolStripMenuItem.Size = New System.Drawing.Size(282, 44)
        Me.ImporterDepuisInternetToolStripMenuItem.Text = "Importer depuis Internet"
        '
        'ImporterDepuisLaBaseInterneToolStripMenuItem
        '
        Me.ImporterDepuisLaBaseInterneToolStripMenuItem.Image = CType(resources.GetObject("ImporterDepuisLaBaseInterneToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ImporterDepuisLaBaseInterneToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ImporterDepuisLaBaseInterneToolStripMenuItem.Name = "ImporterDepuisLaBaseInterneToolStripMenuItem"
        Me.ImporterDepuisLaBaseInterneToolStripMenuItem.Size = New System.Drawing.Size(282, 44)
        Me.ImporterDepuisLaBaseInterneToolStripMenuItem.Text = "Importer depuis la base interne"
        '
        'toolStripSeparator
        '
        Me.toolStripSeparator.Name = "toolStripSeparator"
        Me.toolStripSeparator.Size = New System.Drawing.Size(291, 6)
        '
        'SupprimerFicheToolStripMenuItem
        '
        Me.SupprimerFicheToolStripMenuItem.Image = CType(resources.GetObject("SupprimerFicheToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SupprimerFicheToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.SupprimerFicheToolStripMenuItem.Name = "SupprimerFicheToolStripMenuItem"
        Me.SupprimerFicheToolStripMenuItem.Size = New System.Drawing.Size(294, 38)
        Me.SupprimerFicheToolStripMenuItem.Text = "&Supprimer Fiche"
        '
        'EnregistrerToolStripMenuItem
        '
        Me.EnregistrerToolStripMenuItem.ForeColor = System.Drawing.SystemColors.ControlText
        Me.EnregistrerToolStripMenuItem.Image = CType(resources.GetObject("EnregistrerToolStripMenuItem.Image"), System.Drawing.Image)
        Me.EnregistrerToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.EnregistrerToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.EnregistrerToolStripMenuItem.Name = "EnregistrerToolStripMenuItem"
        Me.EnregistrerToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.EnregistrerToolStripMenuItem.Size = New System.Drawing.Size(294, 38)
        Me.EnregistrerToolStripMenuItem.Text = "&Enregistrer la fiche"
        '
        'CopierToolStripMenuItem
        '
        Me.CopierToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CopierDansLaCollectionCouranteToolStripMenuItem, Me.DéplacerDansUneAutreCollectionToolStripMenuItem})
        Me.CopierToolStripMenuItem.Image = CType(resources.GetObject("CopierToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CopierToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.CopierToolStripMenuItem.Name = "CopierToolStripMenuItem"
        Me.CopierToolStripMenuItem.Size = New System.Drawing.Size(294, 38)
        Me.CopierToolStripMenuItem.Text = "&Copier Fiche"
        '
        'CopierDansLaCollectionCouranteToolStripMenuItem
        '
        Me.CopierDansLaCollectionCouranteToolStripMenuItem.Name = "CopierDansLaCollectionCouranteToolStripMenuItem"
        Me.CopierDansLaCollectionCouranteToolStripMenuItem.Size = New System.Drawing.Size(288, 24)
        Me.CopierDansLaCollectionCouranteToolStripMenuItem.Text = "Copier dans la collection courante"
        '
        'DéplacerDansUneAutreCollectionToolStripMenuItem
        '
        Me.DéplacerDansUneAutreCollectionToolStripMenuItem.Name = "DéplacerDansUneAutreCollectionToolStripMenuItem"
        Me.DéplacerDansUneAutreCollectionToolStripMenuItem.Size = New System.Drawing.Size(288, 24)
        Me.DéplacerDansUneAutreCollectionToolStripMenuItem.Text = "Déplacer dans une autre collection"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(291, 6)
        '
        'ToolStripMenuItem12
        '
        Me.ToolStripMenuItem12.Image = CType(resources.GetObject("ToolStripMenuItem12.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem12.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripMenuItem12.Name = "ToolStripMenuItem12"
        Me.ToolStripMenuItem12.Size = New System.Drawing.Size(294, 38)
        Me.ToolStripMenuItem12.Text = "Renuméroter la fiche"
        '
        'ToolStripMenuItem10
        '
        Me.ToolStripMenuItem10.Image = CType(resources.GetObject("ToolStripMenuItem10.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem10.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripMenuItem10.Name = "ToolStripMenuItem10"
        Me.ToolStripMenuItem10.Size = New System.Drawing.Size(294, 38)
        Me.ToolStripMenuItem10.Text = "Tout renuméroter"
        '
        'ToolStripMenuItem13
        '
        Me.ToolStripMenuItem13.Name = "ToolStripMenuItem13"
        Me.ToolStripMenuItem13.Size = New System.Drawing.Size(291, 6)
        '
        'ImprimerLaFicheCouranteToolStripMenuItem
        '
        Me.ImprimerLaFicheCouranteToolStripMenuItem.Image = CType(resources.GetObject("ImprimerLaFicheCouranteToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ImprimerLaFicheCouranteToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ImprimerLaFicheCouranteToolStripMenuItem.Name = "ImprimerLaFicheCouranteToolStripMenuItem"
        Me.ImprimerLaFicheCouranteToolStripMenuItem.Size = New System.Drawing.Size(294, 38)
        Me.ImprimerLaFicheCouranteToolStripMenuItem.Text = "Imprimer la fiche courante"
        '
        'ImprimerLesFichesDeLaListeToolStripMenuItem
        '
        Me.ImprimerLesFichesDeLaListeToolStripMenuItem.Image = CType(resources.GetObject("ImprimerLesFichesDeLaListeToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ImprimerLesFichesDeLaListeToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ImprimerLesFichesDeLaListeToolStripMenuItem.Name = "ImprimerLesFichesDeLaListeToolStripMenuItem"
        Me.ImprimerLesFichesDeLaListeToolStripMenuItem.Size = New System.Drawing.Size(294, 38)
        Me.ImprimerLesFichesDeLaListeToolStripMenuItem.Text = "Imprimer toutes les fiches"
        '
        'toolStripSeparator1
        '
        Me.toolStripSeparator1.Name = "toolStripSeparator1"
        Me.toolStripSeparator1.Size = New System.Drawing.Size(291, 6)
        '
        'AperçuAvantImpressionToolStripMenuItem
        '
        Me.AperçuAvantImpressionToolStripMenuItem.ForeColor = System.Drawing.SystemColors.ControlText
        Me.AperçuAvantImpressionToolStripMenuItem.Image = CType(resources.GetObject("AperçuAvantImpressionToolStripMenuItem.Image"), System.Drawing.Image)
        Me.AperçuAvantImpressionToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.AperçuAvantImpressionToolStripMenuItem.Name = "AperçuAvantImpressionToolStripMenuItem"
        Me.AperçuAvantImpressionToolStripMenuItem.Size = New System.Drawing.Size(294, 38)
        Me.AperçuAvantImpressionToolStripMenuItem.Text = "Aperçu avant impression"
        '
        'ImprimerToolStripMenuItem
        '
        Me.ImprimerToolStripMenuItem.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ImprimerToolStripMenuItem.Image = CType(resources.GetObject("ImprimerToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ImprimerToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ImprimerToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ImprimerToolStripMenuItem.Name = "ImprimerToolStripMenuItem"
        Me.ImprimerToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.ImprimerToolStripMenuItem.Size = New System.Drawing.Size(294, 38)
        Me.ImprimerToolStripMenuItem.Text = "&Imprimer le tableau"
        '
        'ToolStripMenuItem11
        '
        Me.ToolStripMenuItem11.Name = "ToolStripMenuItem11"
        Me.ToolStripMenuItem11.Size = New System.Drawing.Size(291, 6)
        '
        'ImporterDepuisUnFichierExcelToolStripMenuItem
        '
        Me.ImporterDepuisUnFichierExcelToolStripMenuItem.Image = CType(resources.GetObject("ImporterDepuisUnFichierExcelToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ImporterDepuisUnFichierExcelToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ImporterDepuisUnFichierExcelToolStripMenuItem.Name = "ImporterDepuisUnFichierExcelToolStripMenuItem"
        Me.ImporterDepuisUnFichierExcelToolStripMenuItem.Size = New System.Drawing.Size(294, 38)
        Me.ImporterDepuisUnFichierExcelToolStripMenuItem.Text = "Importer depuis un fichier Excel"
        '
        'ImporterDepuisOpenOfficeCalcToolStripMenuItem
        '
        Me.ImporterDepuisOpenOfficeCalcToolStripMenuItem.Image = CType(resources.GetObject("ImporterDepuisOpenOfficeCalcToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ImporterDepuisOpenOfficeCalcToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ImporterDepuisOpenOfficeCalcToolStripMenuItem.Name = "ImporterDepuisOpenOfficeCalcToolStripMenuItem"
        Me.ImporterDepuisOpenOfficeCalcToolStripMenuItem.Size = New System.Drawing.Size(294, 38)
        Me.ImporterDepuisOpenOfficeCalcToolStripMenuItem.Text = "Importer depuis OpenOffice Calc"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(291, 6)
        '
        'QuitterToolStripMenuItem
        '
        Me.QuitterToolStripMenuItem.Name = "QuitterToolStripMenuItem"
        Me.QuitterToolStripMenuItem.Size = New System.Drawing.Size(294, 38)
        Me.QuitterToolStripMenuItem.Text = "Quitter"
        '
        'CollectionToolStripMenuItem
        '
        Me.CollectionToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NouvelleCollectionToolStripMenuItem, Me.ToolStripMenuItem9, Me.OuvrirUneCollectionToolStripMenuItem, Me.ToolStripMenuItem7, Me.RenommerUneCollectionToolStripMenuItem, Me.SupprimerUneCollectionToolStripMenuItem, Me.ToolStripMenuItem8, Me.RéinitialiserLaBaseDeDonnéeToolStripMenuItem})
        Me.CollectionToolStripMenuItem.Name = "CollectionToolStripMenuItem"
        Me.CollectionToolStripMenuItem.Size = New System.Drawing.Size(81, 23)
        Me.CollectionToolStripMenuItem.Text = "Co&llection"
        '
        'NouvelleCollectionToolStripMenuItem
        '
        Me.NouvelleCollectionToolStripMenuItem.Image = CType(resources.GetObject("NouvelleCollectionToolStripMenuItem.Image"), System.Drawing.Image)
        Me.NouvelleCollectionToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.NouvelleCollectionToolStripMenuItem.Name = "NouvelleCollectionToolStripMenuItem"
        Me.NouvelleCollectionToolStripMenuItem.Size = New System.Drawing.Size(278, 34)
        Me.NouvelleCollectionToolStripMenuItem.Text = "&Nouvelle collection"
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        Me.ToolStripMenuItem9.Size = New System.Drawing.Size(275, 6)
        '
        'OuvrirUneCollectionToolStripMenuItem
        '
        Me.OuvrirUneCollectionToolStripMenuItem.Image = CType(resources.GetObject("OuvrirUneCollectionToolStripMenuItem.Image"), System.Drawing.Image)
        Me.OuvrirUneCollectionToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.OuvrirUneCollectionToolStripMenuItem.Name = "OuvrirUneCollectionToolStripMenuItem"
        Me.OuvrirUneCollectionToolStripMenuItem.Size = New System.Drawing.Size(278, 34)
        Me.OuvrirUneCollectionToolStripMenuItem.Text = "&Ouvrir une collection"
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(275, 6)
        '
        'RenommerUneCollectionToolStripMenuItem
        '
        Me.RenommerUneCollectionToolStripMenuItem.Image = CType(resources.GetObject("RenommerUneCollectionToolStripMenuItem.Image"), System.Drawing.Image)
        Me.RenommerUneCollectionToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.RenommerUneCollectionToolStripMenuItem.Name = "RenommerUneCollectionToolStripMenuItem"
        Me.RenommerUneCollectionToolStripMenuItem.Size = New System.Drawing.Size(278, 34)
        Me.RenommerUneCollectionToolStripMenuItem.Text = "&Renommer une collection"
        '
        'SupprimerUneCollectionToolStripMenuItem
        '
        Me.SupprimerUneCollectionToolStripMenuItem.Image = CType(resources.GetObject("SupprimerUneCollectionToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SupprimerUneCollectionToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.SupprimerUneCollectionToolStripMenuItem.Name = "SupprimerUneCollectionToolStripMenuItem"
        Me.SupprimerUneCollectionToolStripMenuItem.Size = New System.Drawing.Size(278, 34)
        Me.SupprimerUneCollectionToolStripMenuItem.Text = "&Supprimer une collection"
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(275, 6)
        '
        'RéinitialiserLaBaseDeDonnéeToolStripMenuItem
        '
        Me.RéinitialiserLaBaseDeDonnéeToolStripMenuItem.Image = CType(resources.GetObject("RéinitialiserLaBaseDeDonnéeToolStripMenuItem.Image"), System.Drawing.Image)
        Me.RéinitialiserLaBaseDeDonnéeToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.RéinitialiserLaBaseDeDonnéeToolStripMenuItem.Name = "RéinitialiserLaBaseDeDonnéeToolStripMenuItem"
        Me.RéinitialiserLaBaseDeDonnéeToolStripMenuItem.Size = New System.Drawing.Size(278, 34)
        Me.RéinitialiserLaBaseDeDonnéeToolStripMenuItem.Text = "Réinitialiser la base de &données"
        '
        'MiseÀJourToolStripMenuItem
        '
        Me.MiseÀJourToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PersonnaliserToolStripMenuItem, Me.ParametresToolStripMenuItem, Me.ValeursParDéfautToolStripMenuItem, Me.LibéllésPersonnalisésToolStripMenuItem, Me.FiltresParDéfautToolStripMenuItem, Me.DossierBaseDeDonnéesToolStripMenuItem, Me.AdministrationDesDonnéesToolStripMenuItem})
        Me.MiseÀJourToolStripMenuItem.ForeColor = System.Drawing.SystemColors.ControlText
        Me.MiseÀJourToolStripMenuItem.Name = "MiseÀJourToolStripMenuItem"
        Me.MiseÀJourToolStripMenuItem.Size = New System.Drawing.Size(70, 23)
        Me.MiseÀJourToolStripMenuItem.Text = "O&ptions"
        '
        'PersonnaliserToolStripMenuItem
        '
        Me.PersonnaliserToolStripMenuItem.Image = CType(resources.GetObject("PersonnaliserToolStripMenuItem.Image"), System.Drawing.Image)
        Me.PersonnaliserToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.PersonnaliserToolStripMenuItem.Name = "PersonnaliserToolStripMenuItem"
        Me.PersonnaliserToolStripMenuItem.Size = New System.Drawing.Size(279, 38)
        Me.PersonnaliserToolStripMenuItem.Text = "&Personnaliser"
        '
        'ParametresToolStripMenuItem
        '
        Me.ParametresToolStripMenuItem.Image = CType(resources.GetObject("ParametresToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ParametresToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ParametresToolStripMenuItem.Name = "ParametresToolStripMenuItem"
        Me.ParametresToolStripMenuItem.Size = New System.Drawing.Size(279, 38)
        Me.ParametresToolStripMenuItem.Text = "P&aramètres"
        '
        'ValeursParDéfautToolStripMenuItem
        '
        Me.ValeursParDéfautToolStripMenuItem.Image = CType(resources.GetObject("ValeursParDéfautToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ValeursParDéfautToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ValeursParDéfautToolStripMenuItem.Name = "ValeursParDéfautToolStripMenuItem"
        Me.ValeursParDéfautToolStripMenuItem.Size = New System.Drawing.Size(279, 38)
        Me.ValeursParDéfautToolStripMenuItem.Text = "&Valeurs par défaut"
        '
        'LibéllésPersonnalisésToolStripMenuItem
        '
        Me.LibéllésPersonnalisésToolStripMenuItem.Image = CType(resources.GetObject("LibéllésPersonnalisésToolStripMenuItem.Image"), System.Drawing.Image)
        Me.LibéllésPersonnalisésToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.LibéllésPersonnalisésToolStripMenuItem.Name = "LibéllésPersonnalisésToolStripMenuItem"
        Me.LibéllésPersonnalisésToolStripMenuItem.Size = New System.Drawing.Size(279, 38)
        Me.LibéllésPersonnalisésToolStripMenuItem.Text = "&Libéllés personnalisés"
        '
        'FiltresParDéfautToolStripMenuItem
        '
        Me.FiltresParDéfautToolStripMenuItem.Image = CType(resources.GetObject("FiltresParDéfautToolStripMenuItem.Image"), System.Drawing.Image)
        Me.FiltresParDéfautToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.FiltresParDéfautToolStripMenuItem.Name = "FiltresParDéfautToolStripMenuItem"
        Me.FiltresParDéfautToolStripMenuItem.Size = New System.Drawing.Size(279, 38)
        Me.FiltresParDéfautToolStripMenuItem.Text = "&Thèmes / Couleurs"
        '
        'DossierBaseDeDonnéesToolStripMenuItem
        '
        Me.DossierBaseDeDonnéesToolStripMenuItem.Image = CType(resources.GetObject("DossierBaseDeDonnéesToolStripMenuItem.Image"), System.Drawing.Image)
        Me.DossierBaseDeDonnéesToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.DossierBaseDeDonnéesToolStripMenuItem.Name = "DossierBaseDeDonnéesToolStripMenuItem"
        Me.DossierBaseDeDonnéesToolStripMenuItem.Size = New System.Drawing.Size(279, 38)
        Me.DossierBaseDeDonnéesToolStripMenuItem.Text = "Dossier de la base de données"
        '
        'AdministrationDesDonnéesToolStripMenuItem
        '
        Me.AdministrationDesDonnéesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PaysToolStripMenuItem1, Me.MatièreToolStripMenuItem1, Me.SériesToolStripMenuItem, Me.CouleurToolStripMenuItem1, Me.CatégorieToolStripMenuItem, Me.EtatToolStripMenuItem, Me.DeviseToolStripMenuItem1})
        Me.AdministrationDesDonnéesToolStripMenuItem.Image = CType(resources.GetObject("AdministrationDesDonnéesToolStripMenuItem.Image"), System.Drawing.Image)
        Me.AdministrationDesDonnéesToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.AdministrationDesDonnéesToolStripMenuItem.Name = "AdministrationDesDonnéesToolStripMenuItem"
        Me.AdministrationDesDonnéesToolStripMenuItem.Size = New System.Drawing.Size(279, 38)
        Me.AdministrationDesDonnéesToolStripMenuItem.Text = "A&dministration des données"
        '
        'PaysToolStripMenuItem1
        '
        Me.PaysToolStripMenuItem1.Name = "PaysToolStripMenuItem1"
        Me.PaysToolStripMenuItem1.Size = New System.Drawing.Size(195, 24)
        Me.PaysToolStripMenuItem1.Text = "Pays"
        '
        'MatièreToolStripMenuItem1
        '
        Me.MatièreToolStripMenuItem1.Name = "MatièreToolStripMenuItem1"
        Me.MatièreToolStripMenuItem1.Size = New System.Drawing.Size(195, 24)
        Me.MatièreToolStripMenuItem1.Text = "Thème"
        '
        'SériesToolStripMenuItem
        '
        Me.SériesToolStripMenuItem.Name = "SériesToolStripMenuItem"
        Me.SériesToolStripMenuItem.Size = New System.Drawing.Size(195, 24)
        Me.SériesToolStripMenuItem.Text = "Séries"
        '
        'CouleurToolStripMenuItem1
        '
        Me.CouleurToolStripMenuItem1.Name = "CouleurToolStripMenuItem1"
        Me.CouleurToolStripMenuItem1.Size = New System.Drawing.Size(195, 24)
        Me.CouleurToolStripMenuItem1.Text = "Type de poste"
        '
        'CatégorieToolStripMenuItem
        '
        Me.CatégorieToolStripMenuItem.Name = "CatégorieToolStripMenuItem"
        Me.CatégorieToolStripMenuItem.Size = New System.Drawing.Size(195, 24)
        Me.CatégorieToolStripMenuItem.Text = "Statut"
        '
        'EtatToolStripMenuItem
        '
        Me.EtatToolStripMenuItem.Name = "EtatToolStripMenuItem"
        Me.EtatToolStripMenuItem.Size = New System.Drawing.Size(195, 24)
        Me.EtatToolStripMenuItem.Text = "Qualité"
        '
        'DeviseToolStripMenuItem1
        '
        Me.DeviseToolStripMenuItem1.Name = "DeviseToolStripMenuItem1"
        Me.DeviseToolStripMenuItem1.Size = New System.Drawing.Size(195, 24)
        Me.DeviseToolStripMenuItem1.Text = "Mode d'impression"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ImagesMToolStripMenuItem, Me.TableauRécapitulatifToolStripMenuItem, Me.ToolStripMenuItem4, Me.GénérerCatalogueEnLigneToolStripMenuItem, Me.ToolStripMenuItem19, Me.ExporterVersExcelToolStripMenuItem, Me.ToolStripMenuItem2, Me.CompacterLaBaseDeDonnéesToolStripMenuItem, Me.ToolStripMenuItem17, Me.RestaurerLaBaseDeDonnéeToolStripMenuItem, Me.SQLQueryToolStripMenuItem})
        Me.ToolStripMenuItem1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(57, 23)
        Me.ToolStripMenuItem1.Text = "&Outils"
        '
        'ImagesMToolStripMenuItem
        '
        Me.ImagesMToolStripMenuItem.Image = CType(resources.GetObject("ImagesMToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ImagesMToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ImagesMToolStripMenuItem.Name = "ImagesMToolStripMenuItem"
        Me.ImagesMToolStripMenuItem.Size = New System.Drawing.Size(292, 34)
        Me.ImagesMToolStripMenuItem.Text = "&Images en mosaïque"
        '
        'TableauRécapitulatifToolStripMenuItem
        '
        Me.TableauRécapitulatifToolStripMenuItem.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TableauRécapitulatifToolStripMenuItem.Image = CType(resources.GetObject("TableauRécapitulatifToolStripMenuItem.Image"), System.Drawing.Image)
        Me.TableauRécapitulatifToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TableauRécapitulatifToolStripMenuItem.Name = "TableauRécapitulatifToolStripMenuItem"
        Me.TableauRécapitulatifToolStripMenuItem.Size = New System.Drawing.Size(292, 34)
        Me.TableauRécapitulatifToolStripMenuItem.Text = "&Images par lignes"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(289, 6)
        '
        'GénérerCatalogueEnLigneToolStripMenuItem
        '
        Me.GénérerCatalogueEnLigneToolStripMenuItem.Image = CType(resources.GetObject("GénérerCatalogueEnLigneToolStripMenuItem.Image"), System.Drawing.Image)
        Me.GénérerCatalogueEnLigneToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.GénérerCatalogueEnLigneToolStripMenuItem.Name = "GénérerCatalogueEnLigneToolStripMenuItem"
        Me.GénérerCatalogueEnLigneToolStripMenuItem.ShortcutKeyDisplayString = "F11"
        Me.GénérerCatalogueEnLigneToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F11
        Me.GénérerCatalogueEnLigneToolStripMenuItem.Size = New System.Drawing.Size(292, 34)
        Me.GénérerCatalogueEnLigneToolStripMenuItem.Text = "Générer catalogue"
        '
        'ToolStripMenuItem19
        '
        Me.ToolStripMenuItem19.Name = "ToolStripMenuItem19"
        Me.ToolStripMenuItem19.Size = New System.Drawing.Size(289, 6)
        '
        'ExporterVersExcelToolStripMenuItem
        '
        Me.ExporterVersExcelToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExporterVersexcelToolStripMenuItem1, Me.ExporterVersOpenOfficeToolStripMenuItem})
        Me.ExporterVersExcelToolStripMenuItem.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ExporterVersExcelToolStripMenuItem.Image = CType(resources.GetObject("ExporterVersExcelToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ExporterVersExcelToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ExporterVersExcelToolStripMenuItem.Name = "ExporterVersExcelToolStripMenuItem"
        Me.ExporterVersExcelToolStripMenuItem.Size = New System.Drawing.Size(292, 34)
        Me.ExporterVersExcelToolStripMenuItem.Text = "&Exporter"
        '
        'ExporterVersexcelToolStripMenuItem1
        '
        Me.ExporterVersexcelToolStripMenuItem1.Name = "ExporterVersexcelToolStripMenuItem1"
        Me.ExporterVersexcelToolStripMenuItem1.Size = New System.Drawing.Size(235, 24)
        Me.ExporterVersexcelToolStripMenuItem1.Text = "Exporter vers &excel"
        '
        'ExporterVersOpenOfficeToolStripMenuItem
        '
        Me.ExporterVersOpenOfficeToolStripMenuItem.Name = "ExporterVersOpenOfficeToolStripMenuItem"
        Me.ExporterVersOpenOfficeToolStripMenuItem.Size = New System.Drawing.Size(235, 24)
        Me.ExporterVersOpenOfficeToolStripMenuItem.Text = "Exporter vers Open &Office"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(289, 6)
        '
        'CompacterLaBaseDeDonnéesToolStripMenuItem
        '
        Me.CompacterLaBaseDeDonnéesToolStripMenuItem.Image = CType(resources.GetObject("CompacterLaBaseDeDonnéesToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CompacterLaBaseDeDonnéesToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.CompacterLaBaseDeDonnéesToolStripMenuItem.Name = "CompacterLaBaseDeDonnéesToolStripMenuItem"
        Me.CompacterLaBaseDeDonnéesToolStripMenuItem.Size = New System.Drawing.Size(292, 34)
        Me.CompacterLaBaseDeDonnéesToolStripMenuItem.Text = "Compacter la base de données"
        '
        'ToolStripMenuItem17
        '
        Me.ToolStripMenuItem17.Name = "ToolStripMenuItem17"
        Me.ToolStripMenuItem17.Size = New System.Drawing.Size(289, 6)
        '
        'RestaurerLaBaseDeDonnéeToolStripMenuItem
        '
        Me.RestaurerLaBaseDeDonnéeToolStripMenuItem.Image = CType(resources.GetObject("RestaurerLaBaseDeDonnéeToolStripMenuItem.Image"), System.Drawing.Image)
        Me.RestaurerLaBaseDeDonnéeToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.RestaurerLaBaseDeDonnéeToolStripMenuItem.Name = "RestaurerLaBaseDeDonnéeToolStripMenuItem"
        Me.RestaurerLaBaseDeDonnéeToolStripMenuItem.Size = New System.Drawing.Size(292, 34)
        Me.RestaurerLaBaseDeDonnéeToolStripMenuItem.Text = "&Restaurer la base de données"
        '
        'SQLQueryToolStripMenuItem
        '
        Me.SQLQueryToolStripMenuItem.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SQLQueryToolStripMenuItem.Image = CType(resources.GetObject("SQLQueryToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SQLQueryToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.SQLQueryToolStripMenuItem.Name = "SQLQueryToolStripMenuItem"
        Me.SQLQueryToolStripMenuItem.Size = New System.Drawing.Size(292, 34)
        Me.SQLQueryToolStripMenuItem.Text = "&Sauvegarder la base de données"
        '
        'RechercherToolStripMenuItem
        '
        Me.RechercherToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ParChampsToolStripMenuItem, Me.FiltresCumulatifsToolStripMenuItem, Me.RéappliquerDerniereRechercheToolStripMenuItem, Me.RéappliquerDerniertriMulticolonneToolStripMenuItem, Me.AfficherToutToolStripMenuItem})
        Me.RechercherToolStripMenuItem.Name = "RechercherToolStripMenuItem"
        Me.RechercherToolStripMenuItem.Size = New System.Drawing.Size(88, 23)
        Me.RechercherToolStripMenuItem.Text = "&Rechercher"
        '
        'ParChampsToolStripMenuItem
        '
        Me.ParChampsToolStripMenuItem.Image = CType(resources.GetObject("ParChampsToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ParChampsToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ParChampsToolStripMenuItem.Name = "ParChampsToolStripMenuItem"
        Me.ParChampsToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F3
        Me.ParChampsToolStripMenuItem.Size = New System.Drawing.Size(310, 36)
        Me.ParChampsToolStripMenuItem.Text = "Recherche &Simple"
        '
        'FiltresCumulatifsToolStripMenuItem
        '
        Me.FiltresCumulatifsToolStripMenuItem.Image = CType(resources.GetObject("FiltresCumulatifsToolStripMenuItem.Image"), System.Drawing.Image)
        Me.FiltresCumulatifsToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.FiltresCumulatifsToolStripMenuItem.Name = "FiltresCumulatifsToolStripMenuItem"
        Me.FiltresCumulatifsToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F4
        Me.FiltresCumulatifsToolStripMenuItem.Size = New System.Drawing.Size(310, 36)
        Me.FiltresCumulatifsToolStripMenuItem.Text = "Recherche &Multicritères"
        '
        'RéappliquerDerniereRechercheToolStripMenuItem
        '
        Me.RéappliquerDerniereRechercheToolStripMenuItem.Image = CType(resources.GetObject("RéappliquerDerniereRechercheToolStripMenuItem.Image"), System.Drawing.Image)
        Me.RéappliquerDerniereRechercheToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.RéappliquerDerniereRechercheToolStripMenuItem.Name = "RéappliquerDerniereRechercheToolStripMenuItem"
        Me.RéappliquerDerniereRechercheToolStripMenuItem.Size = New System.Drawing.Size(310, 36)
        Me.RéappliquerDerniereRechercheToolStripMenuItem.Text = "&Réappliquer derniere recherche"
        '
        'RéappliquerDerniertriMulticolonneToolStripMenuItem
        '
        Me.RéappliquerDerniertriMulticolonneToolStripMenuItem.Image = CType(resources.GetObject("RéappliquerDerniertriMulticolonneToolStripMenuItem.Image"), System.Drawing.Image)
        Me.RéappliquerDerniertriMulticolonneToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.RéappliquerDerniertriMulticolonneToolStripMenuItem.Name = "RéappliquerDerniertriMulticolonneToolStripMenuItem"
        Me.RéappliquerDerniertriMulticolonneToolStripMenuItem.Size = New System.Drawing.Size(310, 36)
        Me.RéappliquerDerniertriMulticolonneToolStripMenuItem.Text = "Réappliquer dernier &tri multicolonne"
        '
        'AfficherToutToolStripMenuItem
        '
        Me.AfficherToutToolStripMenuItem.Image = CType(resources.GetObject("AfficherToutToolStripMenuItem.Image"), System.Drawing.Image)
        Me.AfficherToutToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.AfficherToutToolStripMenuItem.Name = "AfficherToutToolStripMenuItem"
        Me.AfficherToutToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.AfficherToutToolStripMenuItem.Size = New System.Drawing.Size(310, 36)
        Me.AfficherToutToolStripMenuItem.Text = "&Afficher tout"
        '
        'BaseInterneToolStripMenuItem
        '
        Me.BaseInterneToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExplorerToolStripMenuItem, Me.VérifierLaPrésenceDuneNouvelleVersionToolStripMenuItem, Me.SupprimerToolStripMenuItem})
        Me.BaseInterneToolStripMenuItem.Name = "BaseInterneToolStripMenuItem"
        Me.BaseInterneToolStripMenuItem.Size = New System.Drawing.Size(97, 23)
        Me.BaseInterneToolStripMenuItem.Text = "&Base Interne"
        '
        'ExplorerToolStripMenuItem
        '
        Me.ExplorerToolStripMenuItem.Image = CType(resources.GetObject("ExplorerToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ExplorerToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ExplorerToolStripMenuItem.Name = "ExplorerToolStripMenuItem"
        Me.ExplorerToolStripMenuItem.Size = New System.Drawing.Size(331, 36)
        Me.ExplorerToolStripMenuItem.Text = "&Consulter"
        '
        'VérifierLaPrésenceDuneNouvelleVersionToolStripMenuItem
        '
        Me.VérifierLaPrésenceDuneNouvelleVersionToolStripMenuItem.Image = CType(resources.GetObject("VérifierLaPrésenceDuneNouvelleVersionToolStripMenuItem.Image"), System.Drawing.Image)
        Me.VérifierLaPrésenceDuneNouvelleVersionToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.VérifierLaPrésenceDuneNouvelleVersionToolStripMenuItem.Name = "VérifierLaPrésenceDuneNouvelleVersionToolStripMenuItem"
        Me.VérifierLaPrésenceDuneNouvelleVersionToolStripMenuItem.Size = New System.Drawing.Size(331, 36)
        Me.VérifierLaPrésenceDuneNouvelleVersionToolStripMenuItem.Text = "&Vérifier la présence d'une nouvelle base"
        '
        'SupprimerToolStripMenuItem
        '
        Me.SupprimerToolStripMenuItem.Image = CType(resources.GetObject("SupprimerToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SupprimerToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.SupprimerToolStripMenuItem.Name = "SupprimerToolStripMenuItem"
        Me.SupprimerToolStripMenuItem.Size = New System.Drawing.Size(331, 36)
        Me.SupprimerToolStripMenuItem.Text = "&Supprimer la base courante"
        '
        'CommanderToolStripMenuItem
        '
        Me.CommanderToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem5, Me.DéverrouillageToolStripMenuItem, Me.SupportTechniqueToolStripMenuItem})
        Me.CommanderToolStripMenuItem.Name = "CommanderToolStripMenuItem"
        Me.CommanderToolStripMenuItem.Size = New System.Drawing.Size(97, 23)
        Me.CommanderToolStripMenuItem.Text = "&Commander"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Image = CType(resources.GetObject("ToolStripMenuItem5.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem5.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(219, 36)
        Me.ToolStripMenuItem5.Text = "&Version complète"
        '
        'DéverrouillageToolStripMenuItem
        '
        Me.DéverrouillageToolStripMenuItem.Image = CType(resources.GetObject("DéverrouillageToolStripMenuItem.Image"), System.Drawing.Image)
        Me.DéverrouillageToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.DéverrouillageToolStripMenuItem.Name = "DéverrouillageToolStripMenuItem"
        Me.DéverrouillageToolStripMenuItem.Size = New System.Drawing.Size(219, 36)
        Me.DéverrouillageToolStripMenuItem.Text = "&Déverrouillage"
        '
        'SupportTechniqueToolStripMenuItem
        '
        Me.SupportTechniqueToolStripMenuItem.AccessibleDescription = "Question au support par email"
        Me.SupportTechniqueToolStripMenuItem.AccessibleName = "Question au support par email"
        Me.SupportTechniqueToolStripMenuItem.Image = CType(resources.GetObject("SupportTechniqueToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SupportTechniqueToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.SupportTechniqueToolStripMenuItem.Name = "SupportTechniqueToolStripMenuItem"
        Me.SupportTechniqueToolStripMenuItem.Size = New System.Drawing.Size(219, 36)
        Me.SupportTechniqueToolStripMenuItem.Text = "&Question au support"
        '
        'AideToolStripMenuItem
        '
        Me.AideToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SommaireToolStripMenuItem, Me.ToolStripMenuItem6, Me.FAQToolStripMenuItem, Me.ToolStripMenuItem16, Me.ÀproposdeToolStripMenuItem})
        Me.AideToolStripMenuItem.ForeColor = System.Drawing.SystemColors.ControlText
        Me.AideToolStripMenuItem.Name = "AideToolStripMenuItem"
        Me.AideToolStripMenuItem.Size = New System.Drawing.Size(48, 23)
        Me.AideToolStripMenuItem.Text = "&Aide"
        '
        'SommaireToolStripMenuItem
        '
        Me.SommaireToolStripMenuItem.Image = CType(resources.GetObject("SommaireToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SommaireToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.SommaireToolStripMenuItem.Name = "SommaireToolStripMenuItem"
        Me.SommaireToolStripMenuItem.Size = New System.Drawing.Size(223, 32)
        Me.SommaireToolStripMenuItem.Text = "&Sommaire"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(220, 6)
        '
        'FAQToolStripMenuItem
        '
        Me.FAQToolStripMenuItem.Image = CType(resources.GetObject("FAQToolStripMenuItem.Image"), System.Drawing.Image)
        Me.FAQToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.FAQToolStripMenuItem.Name = "FAQToolStripMenuItem"
        Me.FAQToolStripMenuItem.Size = New System.Drawing.Size(223, 32)
        Me.FAQToolStripMenuItem.Text = "Questions fréquentes"
        '
        'ToolStripMenuItem16
        '
        Me.ToolStripMenuItem16.Name = "ToolStripMenuItem16"
        Me.ToolStripMenuItem16.Size = New System.Drawing.Size(220, 6)
        '
        'ÀproposdeToolStripMenuItem
        '
        Me.ÀproposdeToolStripMenuItem.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ÀproposdeToolStripMenuItem.Image = CType(resources.GetObject("ÀproposdeToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ÀproposdeToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ÀproposdeToolStripMenuItem.Name = "ÀproposdeToolStripMenuItem"
        Me.ÀproposdeToolStripMenuItem.Size = New System.Drawing.Size(223, 32)
        Me.ÀproposdeToolStripMenuItem.Text = "&A propos"
        '
        'MonnaieBindingNavigator
        '
        Me.MonnaieBindingNavigator.AddNewItem = Nothing
        Me.MonnaieBindingNavigator.BindingSource = Me.MonnaieBindingSource
        Me.MonnaieBindingNavigator.CountItem = Me.BindingNavigatorCountItem
        Me.MonnaieBindingNavigator.DeleteItem = Nothing
        Me.MonnaieBindingNavigator.ImageScalingSize = New System.Drawing.Size(25, 25)
        Me.MonnaieBindingNavigator.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BindingNavigatorMoveFirstItem, Me.BindingNavigatorMovePreviousItem, Me.BindingNavigatorSeparator, Me.BindingNavigatorPositionItem, Me.BindingNavigatorCountItem, Me.BindingNavigatorSeparator1, Me.BindingNavigatorMoveNextItem, Me.BindingNavigatorMoveLastItem, Me.BindingNavigatorSeparator2, Me.ToolStripButton12, Me.ToolStripButton11, Me.ToolStripSeparator2, Me.BindingNavigatorAddNewItem, Me.ToolStripSeparator3, Me.BindingNavigatorDeleteItem, Me.ToolStripSeparator4, Me.MonnaieBindingNavigatorSaveItem, Me.ToolStripSeparator5, Me.ToolStripButton1, Me.ToolStripButton7, Me.ToolStripButton10, Me.ToolStripSplitButton1, Me.ToolStripButton2, Me.ToolStripButton3, Me.ToolStripButton6})
        Me.MonnaieBindingNavigator.Location = New System.Drawing.Point(0, 27)
        Me.MonnaieBindingNavigator.MoveFirstItem = Me.BindingNavigatorMoveFirstItem
        Me.MonnaieBindingNavigator.MoveLastItem = Me.BindingNavigatorMoveLastItem
        Me.MonnaieBindingNavigator.MoveNextItem = Me.BindingNavigatorMoveNextItem
        Me.MonnaieBindingNavigator.MovePreviousItem = Me.BindingNavigatorMovePreviousItem
        Me.MonnaieBindingNavigator.Name = "MonnaieBindingNavigator"
        Me.MonnaieBindingNavigator.PositionItem = Me.BindingNavigatorPositionItem
        Me.MonnaieBindingNavigator.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.MonnaieBindingNavigator.Size = New System.Drawing.Size(989, 48)
        Me.MonnaieBindingNavigator.TabIndex = 3
        Me.MonnaieBindingNavigator.Text = "BindingNavigator1"
        '
        'MonnaieBindingSource
        '
        Me.MonnaieBindingSource.DataMember = "Monnaie"
        Me.MonnaieBindingSource.DataSource = Me.MonnaieDBDataSet
        '
        'MonnaieDBDataSet
        '
        Me.MonnaieDBDataSet.DataSetName = "MonnaieDBDataSet"
        Me.MonnaieDBDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'BindingNavigatorCountItem
        '
        Me.BindingNavigatorCountItem.BackColor = System.Drawing.Color.Transparent
        Me.BindingNavigatorCountItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.BindingNavigatorCountItem.Name = "BindingNavigatorCountItem"
        Me.BindingNavigatorCountItem.Size = New System.Drawing.Size(44, 45)
        Me.BindingNavigatorCountItem.Text = "de {0}"
        Me.BindingNavigatorCountItem.ToolTipText = "Nombre total de fiches"
        '
        'BindingNavigatorMoveFirstItem
        '
        Me.BindingNavigatorMoveFirstItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMoveFirstItem.Image = CType(resources.GetObject("BindingNavigatorMoveFirstItem.Image"), System.Drawing.Image)
        Me.BindingNavigatorMoveFirstItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.BindingNavigatorMoveFirstItem.Name = "BindingNavigatorMoveFirstItem"
        Me.BindingNavigatorMoveFirstItem.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMoveFirstItem.Size = New System.Drawing.Size(44, 45)
        Me.BindingNavigatorMoveFirstItem.Text = "Atteindre la première fiche"
        '
        'BindingNavigatorMovePreviousItem
        '
        Me.BindingNavigatorMovePreviousItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMovePreviousItem.Image = CType(resources.GetObject("BindingNavigatorMovePreviousItem.Image"), System.Drawing.Image)
        Me.BindingNavigatorMovePreviousItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.BindingNavigatorMovePreviousItem.Name = "BindingNavigatorMovePreviousItem"
        Me.BindingNavigatorMovePreviousItem.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMovePreviousItem.Size = New System.Drawing.Size(44, 45)
        Me.BindingNavigatorMovePreviousItem.Text = "Fiche précédente"
        '
        'BindingNavigatorSeparator
        '
        Me.BindingNavigatorSeparator.Name = "BindingNavigatorSeparator"
        Me.BindingNavigatorSeparator.Size = New System.Drawing.Size(6, 48)
        '
        'BindingNavigatorPositionItem
        '
        Me.BindingNavigatorPositionItem.AccessibleName = "Position"
        Me.BindingNavigatorPositionItem.AutoSize = False
        Me.BindingNavigatorPositionItem.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.BindingNavigatorPositionItem.Name = "BindingNavigatorPositionItem"
        Me.BindingNavigatorPositionItem.Size = New System.Drawing.Size(50, 23)
        Me.BindingNavigatorPositionItem.Text = "0"
        Me.BindingNavigatorPositionItem.ToolTipText = "Position de la fiche courante"
        '
        'BindingNavigatorSeparator1
        '
        Me.BindingNavigatorSeparator1.Name = "BindingNavigatorSeparator1"
        Me.BindingNavigatorSeparator1.Size = New System.Drawing.Size(6, 48)
        '
        'BindingNavigatorMoveNextItem
        '
        Me.BindingNavigatorMoveNextItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMoveNextItem.Image = CType(resources.GetObject("BindingNavigatorMoveNextItem.Image"), System.Drawing.Image)
        Me.BindingNavigatorMoveNextItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.BindingNavigatorMoveNextItem.Name = "BindingNavigatorMoveNextItem"
        Me.BindingNavigatorMoveNextItem.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMoveNextItem.Size = New System.Drawing.Size(44, 45)
        Me.BindingNavigatorMoveNextItem.Text = "Fiche suivante"
        '
        'BindingNavigatorMoveLastItem
        '
        Me.BindingNavigatorMoveLastItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMoveLastItem.Image = CType(resources.GetObject("BindingNavigatorMoveLastItem.Image"), System.Drawing.Image)
        Me.BindingNavigatorMoveLastItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.BindingNavigatorMoveLastItem.Name = "BindingNavigatorMoveLastItem"
        Me.BindingNavigatorMoveLastItem.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMoveLastItem.Size = New System.Drawing.Size(44, 45)
        Me.BindingNavigatorMoveLastItem.Text = "Atteindre la dernière fiche"
        '
        'BindingNavigatorSeparator2
        '
        Me.BindingNavigatorSeparator2.Name = "BindingNavigatorSeparator2"
        Me.BindingNavigatorSeparator2.Size = New System.Drawing.Size(6, 48)
        '
        'ToolStripButton12
        '
        Me.ToolStripButton12.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton12.Image = CType(resources.GetObject("ToolStripButton12.Image"), System.Drawing.Image)
        Me.ToolStripButton12.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton12.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton12.Name = "ToolStripButton12"
        Me.ToolStripButton12.Size = New System.Drawing.Size(33, 45)
        Me.ToolStripButton12.Text = "Importer depuis la base interne"
        '
        'ToolStripButton11
        '
        Me.ToolStripButton11.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripButton11.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton11.Image = CType(resources.GetObject("ToolStripButton11.Image"), System.Drawing.Image)
        Me.ToolStripButton11.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton11.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton11.Name = "ToolStripButton11"
        Me.ToolStripButton11.Size = New System.Drawing.Size(33, 45)
        Me.ToolStripButton11.Text = "Importer depuis Internet"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 48)
        '
        'BindingNavigatorAddNewItem
        '
        Me.BindingNavigatorAddNewItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorAddNewItem.Image = CType(resources.GetObject("BindingNavigatorAddNewItem.Image"), System.Drawing.Image)
        Me.BindingNavigatorAddNewItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.BindingNavigatorAddNewItem.Name = "BindingNavigatorAddNewItem"
        Me.BindingNavigatorAddNewItem.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorAddNewItem.Size = New System.Drawing.Size(30, 45)
        Me.BindingNavigatorAddNewItem.Text = "Creer une fiche"
        Me.BindingNavigatorAddNewItem.ToolTipText = "Creer une fiche"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 48)
        '
        'BindingNavigatorDeleteItem
        '
        Me.BindingNavigatorDeleteItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorDeleteItem.Image = CType(resources.GetObject("BindingNavigatorDeleteItem.Image"), System.Drawing.Image)
        Me.BindingNavigatorDeleteItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.BindingNavigatorDeleteItem.Name = "BindingNavigatorDeleteItem"
        Me.BindingNavigatorDeleteItem.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorDeleteItem.Size = New System.Drawing.Size(28, 45)
        Me.BindingNavigatorDeleteItem.Text = "Supprimer"
        Me.BindingNavigatorDeleteItem.ToolTipText = "Supprimer"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 48)
        '
        'MonnaieBindingNavigatorSaveItem
        '
        Me.MonnaieBindingNavigatorSaveItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.MonnaieBindingNavigatorSaveItem.Image = CType(resources.GetObject("MonnaieBindingNavigatorSaveItem.Image"), System.Drawing.Image)
        Me.MonnaieBindingNavigatorSaveItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.MonnaieBindingNavigatorSaveItem.Name = "MonnaieBindingNavigatorSaveItem"
        Me.MonnaieBindingNavigatorSaveItem.Size = New System.Drawing.Size(28, 45)
        Me.MonnaieBindingNavigatorSaveItem.Text = "Enregistrer la fiche"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 48)
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(29, 45)
        Me.ToolStripButton1.Text = "Dupliquer"
        Me.ToolStripButton1.ToolTipText = "Dupliquer"
        '
        'ToolStripButton7
        '
        Me.ToolStripButton7.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripButton7.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton7.Image = CType(resources.GetObject("ToolStripButton7.Image"), System.Drawing.Image)
        Me.ToolStripButton7.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton7.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton7.Margin = New System.Windows.Forms.Padding(0, 1, 5, 2)
        Me.ToolStripButton7.Name = "ToolStripButton7"
        Me.ToolStripButton7.Size = New System.Drawing.Size(29, 45)
        Me.ToolStripButton7.Text = "Aide"
        '
        'ToolStripButton10
        '
        Me.ToolStripButton10.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripButton10.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton10.Image = CType(resources.GetObject("ToolStripButton10.Image"), System.Drawing.Image)
        Me.ToolStripButton10.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton10.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton10.Margin = New System.Windows.Forms.Padding(0, 1, 5, 2)
        Me.ToolStripButton10.Name = "ToolStripButton10"
        Me.ToolStripButton10.Size = New System.Drawing.Size(42, 45)
        Me.ToolStripButton10.Text = "Impressions"
        '
        'ToolStripSplitButton1
        '
        Me.ToolStripSplitButton1.AccessibleDescription = "Générer catalogue html"
        Me.ToolStripSplitButton1.AccessibleName = "Générer catalogue html"
        Me.ToolStripSplitButton1.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripSplitButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripSplitButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GénérerCatalogueHtmlToolStripMenuItem, Me.ToolStripMenuItem14, Me.ToolStripMenuItem15})
        Me.ToolStripSplitButton1.Image = CType(resources.GetObject("ToolStripSplitButton1.Image"), System.Drawing.Image)
        Me.ToolStripSplitButton1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripSplitButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripSplitButton1.Margin = New System.Windows.Forms.Padding(0, 1, 1, 2)
        Me.ToolStripSplitButton1.Name = "ToolStripSplitButton1"
        Me.ToolStripSplitButton1.Size = New System.Drawing.Size(48, 45)
        Me.ToolStripSplitButton1.Text = "Générer catalogue html"
        '
        'GénérerCatalogueHtmlToolStripMenuItem
        '
        Me.GénérerCatalogueHtmlToolStripMenuItem.Name = "GénérerCatalogueHtmlToolStripMenuItem"
        Me.GénérerCatalogueHtmlToolStripMenuItem.Size = New System.Drawing.Size(261, 24)
        Me.GénérerCatalogueHtmlToolStripMenuItem.Text = "Générer Catalogue html"
        '
        'ToolStripMenuItem14
        '
        Me.ToolStripMenuItem14.AccessibleDescription = "Exporter vers excel"
        Me.ToolStripMenuItem14.AccessibleName = "Exporter vers excel"
        Me.ToolStripMenuItem14.Name = "ToolStripMenuItem14"
        Me.ToolStripMenuItem14.Size = New System.Drawing.Size(261, 24)
        Me.ToolStripMenuItem14.Text = "Exporter vers &Excel"
        '
        'ToolStripMenuItem15
        '
        Me.ToolStripMenuItem15.Name = "ToolStripMenuItem15"
        Me.ToolStripMenuItem15.Size = New System.Drawing.Size(261, 24)
        Me.ToolStripMenuItem15.Text = "Exporter vers Open &Office calc"
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton2.Image = CType(resources.GetObject("ToolStripButton2.Image"), System.Drawing.Image)
        Me.ToolStripButton2.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Margin = New System.Windows.Forms.Padding(0, 1, 10, 2)
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(39, 45)
        Me.ToolStripButton2.Text = "Modifier les options"
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripButton3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton3.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RechercheSimpleToolStripMenuItem, Me.RechercheMulticritèreToolStripMenuItem})
        Me.ToolStripButton3.Image = CType(resources.GetObject("ToolStripButton3.Image"), System.Drawing.Image)
        Me.ToolStripButton3.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton3.Margin = New System.Windows.Forms.Padding(0, 1, 6, 2)
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(53, 45)
        Me.ToolStripButton3.Text = "Recherche"
        '
        'RechercheSimpleToolStripMenuItem
        '
        Me.RechercheSimpleToolStripMenuItem.Name = "RechercheSimpleToolStripMenuItem"
        Me.RechercheSimpleToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F3
        Me.RechercheSimpleToolStripMenuItem.Size = New System.Drawing.Size(238, 24)
        Me.RechercheSimpleToolStripMenuItem.Text = "Recherche Simple"
        '
        'RechercheMulticritèreToolStripMenuItem
        '
        Me.RechercheMulticritèreToolStripMenuItem.Name = "RechercheMulticritèreToolStripMenuItem"
        Me.RechercheMulticritèreToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F4
        Me.RechercheMulticritèreToolStripMenuItem.Size = New System.Drawing.Size(238, 24)
        Me.RechercheMulticritèreToolStripMenuItem.Text = "Recherche Multicritère"
        '
        'ToolStripButton6
        '
        Me.ToolStripButton6.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripButton6.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton6.Image = CType(resources.GetObject("ToolStripButton6.Image"), System.Drawing.Image)
        Me.ToolStripButton6.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton6.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton6.Margin = New System.Windows.Forms.Padding(0, 1, 5, 2)
        Me.ToolStripButton6.Name = "ToolStripButton6"
        Me.ToolStripButton6.Size = New System.Drawing.Size(37, 45)
        Me.ToolStripButton6.Text = "Aperçu photos"
        '
        'IDTextBox
        '
        Me.IDTextBox.BackColor = System.Drawing.Color.PeachPuff
        Me.IDTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.MonnaieBindingSource, "Seq", True))
        Me.IDTextBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.IDTextBox.Location = New System.Drawing.Point(10, 96)
        Me.IDTextBox.Name = "IDTextBox"
        Me.IDTextBox.ReadOnly = True
        Me.IDTextBox.Size = New System.Drawing.Size(51, 20)
        Me.IDTextBox.TabIndex = 0
        Me.IDTextBox.TabStop = False
        '
        'PaysComboBox
        '
        Me.PaysComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.PaysComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.PaysComboBox.BackColor = System.Drawing.Color.Moccasin
        Me.PaysComboBox.DataBindings.Add(New System.Windows.Forms.Binding("SelectedValue", Me.MonnaieBindingSource, "Pays", True))
        Me.PaysComboBox.DataSource = Me.PaysBindingSource2
        Me.PaysComboBox.DisplayMember = "Pays"
        Me.PaysComboBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PaysComboBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.PaysComboBox.FormattingEnabled = True
        Me.PaysComboBox.Location = New System.Drawing.Point(10, 143)
        Me.PaysComboBox.MaxLength = 50
        Me.PaysComboBox.Name = "PaysComboBox"
        Me.PaysComboBox.Size = New System.Drawing.Size(152, 24)
        Me.PaysComboBox.TabIndex = 6
        Me.PaysComboBox.ValueMember = "Pays"
        '
        'PaysBindingSource2
        '
        Me.PaysBindingSource2.DataMember = "Pays"
        Me.PaysBindingSource2.DataSource = Me.MonnaieDBDataSet
        '
        'DevisesComboBox
        '
        Me.DevisesComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.DevisesComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.DevisesComboBox.BackColor = System.Drawing.Color.Moccasin
        Me.DevisesComboBox.DataBindings.Add(New System.Windows.Forms.Binding("SelectedValue", Me.MonnaieBindingSource, "Devises", True))
        Me.DevisesComboBox.DataSource = Me.DevisesBindingSource
        Me.DevisesComboBox.DisplayMember = "Devises"
        Me.DevisesComboBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DevisesComboBox.ForeColor = System.Drawing.Color.Firebrick
        Me.DevisesComboBox.FormattingEnabled = True
        Me.DevisesComboBox.Location = New System.Drawing.Point(10, 303)
        Me.DevisesComboBox.MaxLength = 50
        Me.DevisesComboBox.Name = "DevisesComboBox"
        Me.DevisesComboBox.Size = New System.Drawing.Size(152, 24)
        Me.DevisesComboBox.TabIndex = 17
        Me.DevisesComboBox.ValueMember = "Devises"
        '
        'DevisesBindingSource
        '
        Me.DevisesBindingSource.DataMember = "Devises"
        Me.DevisesBindingSource.DataSource = Me.MonnaieDBDataSet
        '
        'AnnéeTextBox
        '
        Me.AnnéeTextBox.BackColor = System.Drawing.Color.Moccasin
        Me.AnnéeTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.MonnaieBindingSource, "Année", True))
        Me.AnnéeTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AnnéeTextBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.AnnéeTextBox.Location = New System.Drawing.Point(346, 97)
        Me.AnnéeTextBox.MaxLength = 50
        Me.AnnéeTextBox.Name = "AnnéeTextBox"
        Me.AnnéeTextBox.Size = New System.Drawing.Size(96, 22)
        Me.AnnéeTextBox.TabIndex = 3
        '
        'Valeur_facialeTextBox
        '
        Me.Valeur_facialeTextBox.BackColor = System.Drawing.Color.Moccasin
        Me.Valeur_facialeTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.MonnaieBindingSource, "Val faciale", True))
        Me.Valeur_facialeTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Valeur_facialeTextBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Valeur_facialeTextBox.Location = New System.Drawing.Point(206, 197)
        Me.Valeur_facialeTextBox.MaxLength = 50
        Me.Valeur_facialeTextBox.Name = "Valeur_facialeTextBox"
        Me.Valeur_facialeTextBox.Size = New System.Drawing.Size(76, 22)
        Me.Valeur_facialeTextBox.TabIndex = 10
        '
        'MatièreComboBox
        '
        Me.MatièreComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.MatièreComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.MatièreComboBox.BackColor = System.Drawing.Color.Moccasin
        Me.MatièreComboBox.DataBindings.Add(New System.Windows.Forms.Binding("SelectedValue", Me.MonnaieBindingSource, "Matière", True))
        Me.MatièreComboBox.DataSource = Me.MatièreBindingSource
        Me.MatièreComboBox.DisplayMember = "Matière"
        Me.MatièreComboBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MatièreComboBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.MatièreComboBox.FormattingEnabled = True
        Me.MatièreComboBox.Location = New System.Drawing.Point(416, 302)
        Me.MatièreComboBox.MaxLength = 50
        Me.MatièreComboBox.Name = "MatièreComboBox"
        Me.MatièreComboBox.Size = New System.Drawing.Size(168, 24)
        Me.MatièreComboBox.TabIndex = 20
        Me.MatièreComboBox.ValueMember = "Matière"
        '
        'MatièreBindingSource
        '
        Me.MatièreBindingSource.DataMember = "Matière"
        Me.MatièreBindingSource.DataSource = Me.MonnaieDBDataSet
        '
        'CouleurComboBox
        '
        Me.CouleurComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.CouleurComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CouleurComboBox.BackColor = System.Drawing.Color.Moccasin
        Me.CouleurComboBox.DataBindings.Add(New System.Windows.Forms.Binding("SelectedValue", Me.MonnaieBindingSource, "Epoque", True))
        Me.CouleurComboBox.DataSource = Me.CouleurBindingSource
        Me.CouleurComboBox.DisplayMember = "Couleur"
        Me.CouleurComboBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CouleurComboBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.CouleurComboBox.FormattingEnabled = True
        Me.CouleurComboBox.Location = New System.Drawing.Point(10, 247)
        Me.CouleurComboBox.MaxLength = 50
        Me.CouleurComboBox.Name = "CouleurComboBox"
        Me.CouleurComboBox.Size = New System.Drawing.Size(152, 24)
        Me.CouleurComboBox.TabIndex = 13
        Me.CouleurComboBox.ValueMember = "Couleur"
        '
        'CouleurBindingSource
        '
        Me.CouleurBindingSource.DataMember = "Couleur"
        Me.CouleurBindingSource.DataSource = Me.MonnaieDBDataSet
        '
        'NotesTextBox
        '
        Me.NotesTextBox.BackColor = System.Drawing.Color.Moccasin
        Me.NotesTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.MonnaieBindingSource, "Notes", True))
        Me.NotesTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NotesTextBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.NotesTextBox.Location = New System.Drawing.Point(10, 355)
        Me.NotesTextBox.MaxLength = 4000
        Me.NotesTextBox.Multiline = True
        Me.NotesTextBox.Name = "NotesTextBox"
        Me.NotesTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.NotesTextBox.Size = New System.Drawing.Size(341, 70)
        Me.NotesTextBox.TabIndex = 22
        '
        'MonnaieDataGridView
        '
        Me.MonnaieDataGridView.AllowUserToAddRows = False
        Me.MonnaieDataGridView.AllowUserToDeleteRows = False
        Me.MonnaieDataGridView.AllowUserToOrderColumns = True
        Me.MonnaieDataGridView.AllowUserToResizeRows = False
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.LemonChiffon
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.Blue
        Me.MonnaieDataGridView.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle2
        Me.MonnaieDataGridView.AutoGenerateColumns = False
        Me.MonnaieDataGridView.BackgroundColor = System.Drawing.Color.White
        Me.MonnaieDataGridView.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.MonnaieDataGridView.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Sunken
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.Moccasin
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.Maroon
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.MonnaieDataGridView.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.MonnaieDataGridView.ColumnHeadersHeight = 32
        Me.MonnaieDataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.MonnaieDataGridView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Num, Me.NamePossession, Me.Percee, Me.NamePays, Me.DataGridViewTextBoxColumn1, Me.Particularité, Me.NameAnnee, Me.Diametre, Me.Serie_timbre, Me.Categorie, Me.NAmeMatiere, Me.Poid, Me.NameDevise, Me.Etat, Me.Epoque, Me.Graveur, Me.DateAcquisition, Me.NbTirage, Me.Classeur, Me.Page, Me.Rangee, Me.Position, Me.Lien, Me.Notes, Me.DataGridViewTextBoxColumn2, Me.PrixAchat, Me.NameQuantite, Me.DataGridViewTextBoxColumn3, Me.PrixAchatNC, Me.QtiteNC, Me.DataGridViewTextBoxColumn4, Me.PrixAchatO, Me.QtiteO})
        Me.MonnaieDataGridView.DataSource = Me.MonnaieBindingSource
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.LightSkyBlue
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.MonnaieDataGridView.DefaultCellStyle = DataGridViewCellStyle3
        Me.MonnaieDataGridView.GridColor = System.Drawing.Color.Tan
        Me.MonnaieDataGridView.Location = New System.Drawing.Point(1, 444)
        Me.MonnaieDataGridView.Name = "MonnaieDataGridView"
        Me.MonnaieDataGridView.ReadOnly = True
        Me.MonnaieDataGridView.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Sunken
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.Moccasin
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.MonnaieDataGridView.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.MonnaieDataGridView.RowHeadersWidth = 20
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.Moccasin
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.Blue
        Me.MonnaieDataGridView.RowsDefaultCellStyle = DataGridViewCellStyle5
        Me.MonnaieDataGridView.Size = New System.Drawing.Size(1003, 234)
        Me.MonnaieDataGridView.StandardTab = True
        Me.MonnaieDataGridView.TabIndex = 41
        Me.MonnaieDataGridView.TabStop = False
        '
        'Num
        '
        Me.Num.DataPropertyName = "Seq"
        Me.Num.Frozen = True
        Me.Num.HeaderText = "Num"
        Me.Num.Name = "Num"
        Me.Num.ReadOnly = True
        Me.Num.ToolTipText = "Cliquez sur l'entête d'une colonne pour trier"
        Me.Num.Width = 35
        '
        'NamePossession
        '
        Me.NamePossession.DataPropertyName = "Possession"
        Me.NamePossession.HeaderText = "Possession"
        Me.NamePossession.Name = "NamePossession"
        Me.NamePossession.ReadOnly = True
        Me.NamePossession.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.NamePossession.ToolTipText = "Cliquez sur l'entête d'une colonne pour trier"
        Me.NamePossession.Width = 78
        '
        'Percee
        '
        Me.Percee.DataPropertyName = "Percee"
        Me.Percee.HeaderText = "Double"
        Me.Percee.Name = "Percee"
        Me.Percee.ReadOnly = True
        Me.Percee.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.Percee.ToolTipText = "Cliquez sur l'entête d'une colonne pour trier"
        Me.Percee.Width = 55
        '
        'NamePays
        '
        Me.NamePays.DataPropertyName = "Pays"
        Me.NamePays.HeaderText = "Pays"
        Me.NamePays.Name = "NamePays"
        Me.NamePays.ReadOnly = True
        Me.NamePays.ToolTipText = "Cliquez sur l'entête d'une colonne pour trier"
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "Val faciale"
        Me.DataGridViewTextBoxColumn1.HeaderText = "Valeur faciale"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.ToolTipText = "Cliquez sur l'entête d'une colonne pour trier"
        '
        'Particularité
        '
        Me.Particularité.DataPropertyName = "Particularite"
        Me.Particularité.HeaderText = "Désignation"
        Me.Particularité.MinimumWidth = 200
        Me.Particularité.Name = "Particularité"
        Me.Particularité.ReadOnly = True
        Me.Particularité.ToolTipText = "Cliquez sur l'entête d'une colonne pour trier"
        Me.Particularité.Width = 200
        '
        'NameAnnee
        '
        Me.NameAnnee.DataPropertyName = "Année"
        Me.NameAnnee.HeaderText = "Année"
        Me.NameAnnee.Name = "NameAnnee"
        Me.NameAnnee.ReadOnly = True
        Me.NameAnnee.ToolTipText = "Cliquez sur l'entête d'une colonne pour trier"
        Me.NameAnnee.Width = 50
        '
        'Diametre
        '
        Me.Diametre.DataPropertyName = "Diametre"
        Me.Diametre.HeaderText = "Couleur"
        Me.Diametre.Name = "Diametre"
        Me.Diametre.ReadOnly = True
        Me.Diametre.ToolTipText = "Cliquez sur l'entête d'une colonne pour trier"
        '
        'Serie_timbre
        '
        Me.Serie_timbre.DataPropertyName = "Serie"
        Me.Serie_timbre.HeaderText = "Serie"
        Me.Serie_timbre.Name = "Serie_timbre"
        Me.Serie_timbre.ReadOnly = True
        Me.Serie_timbre.ToolTipText = "Cliquez sur l'entête d'une colonne pour trier"
        Me.Serie_timbre.Width = 200
        '
        'Categorie
        '
        Me.Categorie.DataPropertyName = "Categorie"
        Me.Categorie.HeaderText = "Statut"
        Me.Categorie.Name = "Categorie"
        Me.Categorie.ReadOnly = True
        Me.Categorie.ToolTipText = "Cliquez sur l'entête d'une colonne pour trier"
        '
        'NAmeMatiere
        '
        Me.NAmeMatiere.DataPropertyName = "Matière"
        Me.NAmeMatiere.HeaderText = "Thème"
        Me.NAmeMatiere.Name = "NAmeMatiere"
        Me.NAmeMatiere.ReadOnly = True
        Me.NAmeMatiere.ToolTipText = "Cliquez sur l'entête d'une colonne pour trier"
        Me.NAmeMatiere.Width = 160
        '
        'Poid
        '
        Me.Poid.DataPropertyName = "Poid"
        Me.Poid.HeaderText = "Dentelure"
        Me.Poid.Name = "Poid"
        Me.Poid.ReadOnly = True
        Me.Poid.ToolTipText = "Cliquez sur l'entête d'une colonne pour trier"
        '
        'NameDevise
        '
        Me.NameDevise.DataPropertyName = "Devises"
        Me.NameDevise.HeaderText = "Mode impression"
        Me.NameDevise.Name = "NameDevise"
        Me.NameDevise.ReadOnly = True
        Me.NameDevise.ToolTipText = "Cliquez sur l'entête d'une colonne pour trier"
        Me.NameDevise.Width = 130
        '
        'Etat
        '
        Me.Etat.DataPropertyName = "Etat"
        Me.Etat.HeaderText = "Qualité"
        Me.Etat.Name = "Etat"
        Me.Etat.ReadOnly = True
        Me.Etat.ToolTipText = "Cliquez sur l'entête d'une colonne pour trier"
        '
        'Epoque
        '
        Me.Epoque.DataPropertyName = "Epoque"
        Me.Epoque.HeaderText = "Type de poste"
        Me.Epoque.Name = "Epoque"
        Me.Epoque.ReadOnly = True
        Me.Epoque.ToolTipText = "Cliquez sur l'entête d'une colonne pour trier"
        Me.Epoque.Width = 110
        '
        'Graveur
        '
        Me.Graveur.DataPropertyName = "Graveur"
        Me.Graveur.HeaderText = "Auteur"
        Me.Graveur.Name = "Graveur"
        Me.Graveur.ReadOnly = True
        Me.Graveur.ToolTipText = "Cliquez sur l'entête d'une colonne pour trier"
        '
        'DateAcquisition
        '
        Me.DateAcquisition.DataPropertyName = "DateAcquisition"
        DataGridViewCellStyle7.Format = "d"
        DataGridViewCellStyle7.NullValue = Nothing
        Me.DateAcquisition.DefaultCellStyle = DataGridViewCellStyle7
        Me.DateAcquisition.HeaderText = "Date acquisition"
        Me.DateAcquisition.Name = "DateAcquisition"
        Me.DateAcquisition.ReadOnly = True
        Me.DateAcquisition.ToolTipText = "Cliquez sur l'entête d'une colonne pour trier"
        Me.DateAcquisition.Width = 120
        '
        'NbTirage
        '
        Me.NbTirage.DataPropertyName = "NbTirage"
        Me.NbTirage.HeaderText = "Ref. Catalogue"
        Me.NbTirage.Name = "NbTirage"
        Me.NbTirage.ReadOnly = True
        Me.NbTirage.ToolTipText = "Cliquez sur l'entête d'une colonne pour trier"
        Me.NbTirage.Width = 110
        '
        'Classeur
        '
        Me.Classeur.DataPropertyName = "Classeur"
        Me.Classeur.HeaderText = "Album"
        Me.Classeur.Name = "Classeur"
        Me.Classeur.ReadOnly = True
        Me.Classeur.ToolTipText = "Cliquez sur l'entête d'une colonne pour trier"
        '
        'Page
        '
        Me.Page.DataPropertyName = "Page"
        Me.Page.HeaderText = "Page"
        Me.Page.Name = "Page"
        Me.Page.ReadOnly = True
        Me.Page.ToolTipText = "Cliquez sur l'entête d'une colonne pour trier"
        '
        'Rangee
        '
        Me.Rangee.DataPropertyName = "Rangee"
        Me.Rangee.HeaderText = "Rangée"
        Me.Rangee.Name = "Rangee"
        Me.Rangee.ReadOnly = True
        Me.Rangee.ToolTipText = "Cliquez sur l'entête d'une colonne pour trier"
        '
        'Position
        '
        Me.Position.DataPropertyName = "Position"
        Me.Position.HeaderText = "Position"
        Me.Position.Name = "Position"
        Me.Position.ReadOnly = True
        Me.Position.ToolTipText = "Cliquez sur l'entête d'une colonne pour trier"
        '
        'Lien
        '
        Me.Lien.DataPropertyName = "Lien"
        Me.Lien.HeaderText = "Lien"
        Me.Lien.Name = "Lien"
        Me.Lien.ReadOnly = True
        Me.Lien.ToolTipText = "Cliquez sur l'entête d'une colonne pour trier"
        '
        'Notes
        '
        Me.Notes.DataPropertyName = "Notes"
        Me.Notes.HeaderText = "Commentaire"
        Me.Notes.Name = "Notes"
        Me.Notes.ReadOnly = True
        Me.Notes.ToolTipText = "Cliquez sur l'entête d'une colonne pour trier"
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.DataPropertyName = "Valeur estimée"
        DataGridViewCellStyle8.Format = "N0"
        DataGridViewCellStyle8.NullValue = Nothing
        Me.DataGridViewTextBoxColumn2.DefaultCellStyle = DataGridViewCellStyle8
        Me.DataGridViewTextBoxColumn2.HeaderText = "Cote Neuf"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.ToolTipText = "Cliquez sur l'entête d'une colonne pour trier"
        '
        'PrixAchat
        '
        Me.PrixAchat.DataPropertyName = "PrixAchat"
        Me.PrixAchat.HeaderText = "Prix achat neuf"
        Me.PrixAchat.Name = "PrixAchat"
        Me.PrixAchat.ReadOnly = True
        Me.PrixAchat.ToolTipText = "Cliquez sur l'entête d'une colonne pour trier"
        Me.PrixAchat.Width = 110
        '
        'NameQuantite
        '
        Me.NameQuantite.DataPropertyName = "Qtite"
        Me.NameQuantite.HeaderText = "Qté neuf"
        Me.NameQuantite.Name = "NameQuantite"
        Me.NameQuantite.ReadOnly = True
        Me.NameQuantite.ToolTipText = "Cliquez sur l'entête d'une colonne pour trier"
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.DataPropertyName = "Valeur estiméeNC"
        Me.DataGridViewTextBoxColumn3.HeaderText = "Cote Neuf char."
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.ToolTipText = "Cliquez sur l'entête d'une colonne pour trier"
        Me.DataGridViewTextBoxColumn3.Width = 110
        '
        'PrixAchatNC
        '
        Me.PrixAchatNC.DataPropertyName = "PrixAchatNC"
        Me.PrixAchatNC.HeaderText = "Prix Neuf char."
        Me.PrixAchatNC.Name = "PrixAchatNC"
        Me.PrixAchatNC.ReadOnly = True
        Me.PrixAchatNC.ToolTipText = "Cliquez sur l'entête d'une colonne pour trier"
        Me.PrixAchatNC.Width = 110
        '
        'QtiteNC
        '
        Me.QtiteNC.DataPropertyName = "QtiteNC"
        Me.QtiteNC.HeaderText = "Qté neuf char."
        Me.QtiteNC.Name = "QtiteNC"
        Me.QtiteNC.ReadOnly = True
        Me.QtiteNC.ToolTipText = "Cliquez sur l'entête d'une colonne pour trier"
        Me.QtiteNC.Width = 110
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.DataPropertyName = "Valeur estiméeO"
        Me.DataGridViewTextBoxColumn4.HeaderText = "Cote Oblit."
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.ToolTipText = "Cliquez sur l'entête d'une colonne pour trier"
        '
        'PrixAchatO
        '
        Me.PrixAchatO.DataPropertyName = "PrixAchatO"
        Me.PrixAchatO.HeaderText = "Prix Oblit."
        Me.PrixAchatO.Name = "PrixAchatO"
        Me.PrixAchatO.ReadOnly = True
        Me.PrixAchatO.ToolTipText = "Cliquez sur l'entête d'une colonne pour trier"
        '
        'QtiteO
        '
        Me.QtiteO.DataPropertyName = "QtiteO"
        Me.QtiteO.HeaderText = "Qté oblit."
        Me.QtiteO.Name = "QtiteO"
        Me.QtiteO.ReadOnly = True
        Me.QtiteO.ToolTipText = "Cliquez sur l'entête d'une colonne pour trier"
        '
        'AversPictureBox
        '
        Me.AversPictureBox.BackColor = System.Drawing.Color.Silver
        Me.AversPictureBox.ContextMenuStrip = Me.ContextMenuStripAvers
        Me.AversPictureBox.Cursor = System.Windows.Forms.Cursors.Default
        Me.AversPictureBox.DataBindings.Add(New System.Windows.Forms.Binding("Image", Me.MonnaieBindingSource, "Avers", True))
        Me.AversPictureBox.Location = New System.Drawing.Point(626, 82)
        Me.AversPictureBox.Name = "AversPictureBox"
        Me.AversPictureBox.Size = New System.Drawing.Size(350, 195)
        Me.AversPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.AversPictureBox.TabIndex = 46
        Me.AversPictureBox.TabStop = False
        '
        'ContextMenuStripAvers
        '
        Me.ContextMenuStripAvers.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem24, Me.CollerLimageToolStripMenuItem, Me.SupprimerLimageToolStripMenuItem, Me.RechercherLimageToolStripMenuItem, Me.ChargerLimageToolStripMenuItem})
        Me.ContextMenuStripAvers.Name = "ContextMenuStrip1"
        Me.ContextMenuStripAvers.Size = New System.Drawing.Size(193, 124)
        '
        'ToolStripMenuItem24
        '
        Me.ToolStripMenuItem24.AccessibleDescription = "copier"
        Me.ToolStripMenuItem24.AccessibleName = "copier"
        Me.ToolStripMenuItem24.Name = "ToolStripMenuItem24"
        Me.ToolStripMenuItem24.Size = New System.Drawing.Size(192, 24)
        Me.ToolStripMenuItem24.Text = "Copier l'image"
        '
        'CollerLimageToolStripMenuItem
        '
        Me.CollerLimageToolStripMenuItem.Name = "CollerLimageToolStripMenuItem"
        Me.CollerLimageToolStripMenuItem.Size = New System.Drawing.Size(192, 24)
        Me.CollerLimageToolStripMenuItem.Text = "Coller l'image"
        '
        'SupprimerLimageToolStripMenuItem
        '
        Me.SupprimerLimageToolStripMenuItem.Name = "SupprimerLimageToolStripMenuItem"
        Me.SupprimerLimageToolStripMenuItem.Size = New System.Drawing.Size(192, 24)
        Me.SupprimerLimageToolStripMenuItem.Text = "Supprimer l'image"
        '
        'RechercherLimageToolStripMenuItem
        '
        Me.RechercherLimageToolStripMenuItem.Name = "RechercherLimageToolStripMenuItem"
        Me.RechercherLimageToolStripMenuItem.Size = New System.Drawing.Size(192, 24)
        Me.RechercherLimageToolStripMenuItem.Text = "Rechercher l'image"
        '
        'ChargerLimageToolStripMenuItem
        '
        Me.ChargerLimageToolStripMenuItem.Name = "ChargerLimageToolStripMenuItem"
        Me.ChargerLimageToolStripMenuItem.Size = New System.Drawing.Size(192, 24)
        Me.ChargerLimageToolStripMenuItem.Text = "Charger l'image"
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        'Button6
        '
        Me.Button6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button6.Image = CType(resources.GetObject("Button6.Image"), System.Drawing.Image)
        Me.Button6.Location = New System.Drawing.Point(165, 143)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(25, 21)
        Me.Button6.TabIndex = 7
        Me.ToolTip1.SetToolTip(Me.Button6, "Ajouter ou supprimer des pays")
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button2.Image = CType(resources.GetObject("Button2.Image"), System.Drawing.Image)
        Me.Button2.Location = New System.Drawing.Point(165, 303)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(25, 21)
        Me.Button2.TabIndex = 18
        Me.ToolTip1.SetToolTip(Me.Button2, "Ajouter ou supprimer des éléments")
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button9
        '
        Me.Button9.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button9.Image = CType(resources.GetObject("Button9.Image"), System.Drawing.Image)
        Me.Button9.Location = New System.Drawing.Point(589, 96)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(25, 21)
        Me.Button9.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.Button9, "Ajouter ou supprimer des statuts")
        Me.Button9.UseVisualStyleBackColor = True
        '
        'Button10
        '
        Me.Button10.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button10.Image = CType(resources.GetObject("Button10.Image"), System.Drawing.Image)
        Me.Button10.Location = New System.Drawing.Point(756, 358)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(25, 21)
        Me.Button10.TabIndex = 34
        Me.ToolTip1.SetToolTip(Me.Button10, "Ajouter ou supprimer une condition")
        Me.Button10.UseVisualStyleBackColor = True
        '
        'Button11
        '
        Me.Button11.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button11.Image = CType(resources.GetObject("Button11.Image"), System.Drawing.Image)
        Me.Button11.Location = New System.Drawing.Point(165, 247)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(25, 21)
        Me.Button11.TabIndex = 14
        Me.ToolTip1.SetToolTip(Me.Button11, "Ajouter ou supprimer une époque")
        Me.Button11.UseVisualStyleBackColor = True
        '
        'Button12
        '
        Me.Button12.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button12.Image = CType(resources.GetObject("Button12.Image"), System.Drawing.Image)
        Me.Button12.Location = New System.Drawing.Point(587, 302)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(25, 21)
        Me.Button12.TabIndex = 21
        Me.ToolTip1.SetToolTip(Me.Button12, "Ajouter ou supprimer un métal")
        Me.Button12.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.ForeColor = System.Drawing.Color.Blue
        Me.Label5.Location = New System.Drawing.Point(313, 383)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(102, 13)
        Me.Label5.TabIndex = 132
        Me.Label5.Text = "Neuf Char."
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.Label5, "Neuf avec charnière")
        '
        'TextBoxCollecCourante
        '
        Me.TextBoxCollecCourante.BackColor = System.Drawing.Color.White
        Me.TextBoxCollecCourante.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBoxCollecCourante.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBoxCollecCourante.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.MonnaieBindingSource, "COL_TYPE", True))
        Me.TextBoxCollecCourante.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxCollecCourante.ForeColor = System.Drawing.Color.Black
        Me.TextBoxCollecCourante.Location = New System.Drawing.Point(524, 23)
        Me.TextBoxCollecCourante.MinimumSize = New System.Drawing.Size(0, 18)
        Me.TextBoxCollecCourante.Name = "TextBoxCollecCourante"
        Me.TextBoxCollecCourante.ReadOnly = True
        Me.TextBoxCollecCourante.Size = New System.Drawing.Size(192, 15)
        Me.TextBoxCollecCourante.TabIndex = 45
        Me.TextBoxCollecCourante.TabStop = False
        Me.TextBoxCollecCourante.Text = "Sample"
        Me.TextBoxCollecCourante.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.TextBoxCollecCourante, "Nom de la collection en cours")
        '
        'ButtonEditer
        '
        Me.ButtonEditer.AccessibleDescription = "Editer le lien hypertexte"
        Me.ButtonEditer.AccessibleName = "Editer le lien hypertexte"
        Me.ButtonEditer.Cursor = System.Windows.Forms.Cursors.Default
        Me.ButtonEditer.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ButtonEditer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonEditer.ForeColor = System.Drawing.Color.Blue
        Me.ButtonEditer.Location = New System.Drawing.Point(626, 411)
        Me.ButtonEditer.Name = "ButtonEditer"
        Me.ButtonEditer.Size = New System.Drawing.Size(22, 18)
        Me.ButtonEditer.TabIndex = 35
        Me.ButtonEditer.Text = "+"
        Me.ToolTip1.SetToolTip(Me.ButtonEditer, "Editer le lien hypertexte")
        Me.ButtonEditer.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button4.Image = CType(resources.GetObject("Button4.Image"), System.Drawing.Image)
        Me.Button4.Location = New System.Drawing.Point(587, 247)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(25, 21)
        Me.Button4.TabIndex = 16
        Me.ToolTip1.SetToolTip(Me.Button4, "Ajouter ou supprimer des séries")
        Me.Button4.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(989, 257)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(19, 19)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 170
        Me.PictureBox1.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox1, "Agrandir")
        '
        'PictureSite
        '
        Me.PictureSite.AccessibleDescription = "Site exemple-logiciel"
        Me.PictureSite.AccessibleName = "Site exemple-logiciel"
        Me.PictureSite.BackColor = System.Drawing.Color.Transparent
        Me.PictureSite.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PictureSite.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureSite.Image = CType(resources.GetObject("PictureSite.Image"), System.Drawing.Image)
        Me.PictureSite.Location = New System.Drawing.Point(189, 90)
        Me.PictureSite.Name = "PictureSite"
        Me.PictureSite.Size = New System.Drawing.Size(29, 29)
        Me.PictureSite.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureSite.TabIndex = 171
        Me.PictureSite.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureSite, "Site exemple-logiciel")
        '
        'BtAvers
        '
        Me.BtAvers.AccessibleDescription = "Charger image"
        Me.BtAvers.AccessibleName = "Charger image"
        Me.BtAvers.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtAvers.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtAvers.ForeColor = System.Drawing.Color.Black
        Me.BtAvers.Image = CType(resources.GetObject("BtAvers.Image"), System.Drawing.Image)
        Me.BtAvers.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtAvers.Location = New System.Drawing.Point(979, 82)
        Me.BtAvers.Name = "BtAvers"
        Me.BtAvers.Size = New System.Drawing.Size(29, 29)
        Me.BtAvers.TabIndex = 50
        Me.ToolTip1.SetToolTip(Me.BtAvers, "Charger image")
        Me.BtAvers.UseVisualStyleBackColor = True
        '
        'Button_Sup_Image
        '
        Me.Button_Sup_Image.AccessibleDescription = "Supprimer image"
        Me.Button_Sup_Image.AccessibleName = "Supprimer image "
        Me.Button_Sup_Image.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button_Sup_Image.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Sup_Image.ForeColor = System.Drawing.Color.Blue
        Me.Button_Sup_Image.Image = CType(resources.GetObject("Button_Sup_Image.Image"), System.Drawing.Image)
        Me.Button_Sup_Image.Location = New System.Drawing.Point(979, 150)
        Me.Button_Sup_Image.Name = "Button_Sup_Image"
        Me.Button_Sup_Image.Size = New System.Drawing.Size(29, 29)
        Me.Button_Sup_Image.TabIndex = 52
        Me.ToolTip1.SetToolTip(Me.Button_Sup_Image, "Supprimer image")
        Me.Button_Sup_Image.UseVisualStyleBackColor = True
        '
        'Button_Paste
        '
        Me.Button_Paste.AccessibleDescription = "Coller une image"
        Me.Button_Paste.AccessibleName = "Coller une image"
        Me.Button_Paste.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button_Paste.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Paste.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button_Paste.Image = CType(resources.GetObject("Button_Paste.Image"), System.Drawing.Image)
        Me.Button_Paste.Location = New System.Drawing.Point(979, 116)
        Me.Button_Paste.Name = "Button_Paste"
        Me.Button_Paste.Size = New System.Drawing.Size(29, 29)
        Me.Button_Paste.TabIndex = 51
        Me.ToolTip1.SetToolTip(Me.Button_Paste, "Coller une image")
        Me.Button_Paste.UseVisualStyleBackColor = True
        '
        'PictureBoxSearch
        '
        Me.PictureBoxSearch.BackColor = System.Drawing.SystemColors.Menu
        Me.PictureBoxSearch.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBoxSearch.Image = CType(resources.GetObject("PictureBoxSearch.Image"), System.Drawing.Image)
        Me.PictureBoxSearch.Location = New System.Drawing.Point(500, 23)
        Me.PictureBoxSearch.Name = "PictureBoxSearch"
        Me.PictureBoxSearch.Size = New System.Drawing.Size(28, 26)
        Me.PictureBoxSearch.TabIndex = 199
        Me.PictureBoxSearch.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBoxSearch, "Recherche rapide")
        Me.PictureBoxSearch.Visible = False
        '
        'TextBoxSearch
        '
        Me.TextBoxSearch.BackColor = System.Drawing.SystemColors.Control
        Me.TextBoxSearch.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxSearch.Location = New System.Drawing.Point(532, 22)
        Me.TextBoxSearch.Name = "TextBoxSearch"
        Me.TextBoxSearch.Size = New System.Drawing.Size(183, 20)
        Me.TextBoxSearch.TabIndex = 200
        Me.ToolTip1.SetToolTip(Me.TextBoxSearch, "Recherche rapide : entrez une désignation et validez avec Entrée")
        Me.TextBoxSearch.Visible = False
        '
        'QuantitéTextBox
        '
        Me.QuantitéTextBox.BackColor = System.Drawing.Color.Moccasin
        Me.QuantitéTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.MonnaieBindingSource, "Qtite", True, System.Windows.Forms.DataSourceUpdateMode.OnValidation, ""))
        Me.QuantitéTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QuantitéTextBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.QuantitéTextBox.Location = New System.Drawing.Point(531, 358)
        Me.QuantitéTextBox.MaxLength = 4
        Me.QuantitéTextBox.Name = "QuantitéTextBox"
        Me.QuantitéTextBox.Size = New System.Drawing.Size(55, 22)
        Me.QuantitéTextBox.TabIndex = 25
        '
        'DrapeauPicturebx
        '
        Me.DrapeauPicturebx.Image = CType(resources.GetObject("DrapeauPicturebx.Image"), System.Drawing.Image)
        Me.DrapeauPicturebx.Location = New System.Drawing.Point(112, 88)
        Me.DrapeauPicturebx.Name = "DrapeauPicturebx"
        Me.DrapeauPicturebx.Size = New System.Drawing.Size(50, 34)
        Me.DrapeauPicturebx.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.DrapeauPicturebx.TabIndex = 63
        Me.DrapeauPicturebx.TabStop = False
        '
        'txtBoxPosition
        '
        Me.txtBoxPosition.BackColor = System.Drawing.Color.Moccasin
        Me.txtBoxPosition.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.MonnaieBindingSource, "Position", True))
        Me.txtBoxPosition.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBoxPosition.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtBoxPosition.Location = New System.Drawing.Point(96, 71)
        Me.txtBoxPosition.MaxLength = 50
        Me.txtBoxPosition.Name = "txtBoxPosition"
        Me.txtBoxPosition.Size = New System.Drawing.Size(69, 22)
        Me.txtBoxPosition.TabIndex = 41
        '
        'txtboxRangee
        '
        Me.txtboxRangee.BackColor = System.Drawing.Color.Moccasin
        Me.txtboxRangee.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.MonnaieBindingSource, "Rangee", True))
        Me.txtboxRangee.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtboxRangee.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtboxRangee.Location = New System.Drawing.Point(12, 72)
        Me.txtboxRangee.MaxLength = 50
        Me.txtboxRangee.Name = "txtboxRangee"
        Me.txtboxRangee.Size = New System.Drawing.Size(68, 22)
        Me.txtboxRangee.TabIndex = 40
        '
        'TxtBoxPage
        '
        Me.TxtBoxPage.BackColor = System.Drawing.Color.Moccasin
        Me.TxtBoxPage.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.MonnaieBindingSource, "Page", True))
        Me.TxtBoxPage.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtBoxPage.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TxtBoxPage.Location = New System.Drawing.Point(96, 19)
        Me.TxtBoxPage.MaxLength = 50
        Me.TxtBoxPage.Name = "TxtBoxPage"
        Me.TxtBoxPage.Size = New System.Drawing.Size(69, 22)
        Me.TxtBoxPage.TabIndex = 39
        '
        'txtboxPoid
        '
        Me.txtboxPoid.BackColor = System.Drawing.Color.Moccasin
        Me.txtboxPoid.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.MonnaieBindingSource, "Poid", True))
        Me.txtboxPoid.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtboxPoid.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtboxPoid.Location = New System.Drawing.Point(206, 303)
        Me.txtboxPoid.MaxLength = 50
        Me.txtboxPoid.Name = "txtboxPoid"
        Me.txtboxPoid.Size = New System.Drawing.Size(145, 22)
        Me.txtboxPoid.TabIndex = 19
        '
        'TxtboxDiametre
        '
        Me.TxtboxDiametre.BackColor = System.Drawing.Color.Moccasin
        Me.TxtboxDiametre.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.MonnaieBindingSource, "Diametre", True))
        Me.TxtboxDiametre.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtboxDiametre.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TxtboxDiametre.Location = New System.Drawing.Point(436, 197)
        Me.TxtboxDiametre.MaxLength = 50
        Me.TxtboxDiametre.Name = "TxtboxDiametre"
        Me.TxtboxDiametre.Size = New System.Drawing.Size(148, 22)
        Me.TxtboxDiametre.TabIndex = 12
        '
        'CheckBoxPossession
        '
        Me.CheckBoxPossession.AutoSize = True
        Me.CheckBoxPossession.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxPossession.DataBindings.Add(New System.Windows.Forms.Binding("CheckState", Me.MonnaieBindingSource, "Possession", True))
        Me.CheckBoxPossession.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.MonnaieBindingSource, "Possession", True))
        Me.CheckBoxPossession.Location = New System.Drawing.Point(241, 86)
        Me.CheckBoxPossession.Name = "CheckBoxPossession"
        Me.CheckBoxPossession.Size = New System.Drawing.Size(79, 17)
        Me.CheckBoxPossession.TabIndex = 1
        Me.CheckBoxPossession.Text = "Possession"
        Me.CheckBoxPossession.UseVisualStyleBackColor = False
        '
        'CheckBoxPercee
        '
        Me.CheckBoxPercee.AutoSize = True
        Me.CheckBoxPercee.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxPercee.DataBindings.Add(New System.Windows.Forms.Binding("CheckState", Me.MonnaieBindingSource, "Percee", True))
        Me.CheckBoxPercee.Location = New System.Drawing.Point(241, 106)
        Me.CheckBoxPercee.Name = "CheckBoxPercee"
        Me.CheckBoxPercee.Size = New System.Drawing.Size(60, 17)
        Me.CheckBoxPercee.TabIndex = 2
        Me.CheckBoxPercee.Text = "Double"
        Me.CheckBoxPercee.UseVisualStyleBackColor = False
        '
        'TextBoxClasseur
        '
        Me.TextBoxClasseur.BackColor = System.Drawing.Color.Moccasin
        Me.TextBoxClasseur.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.MonnaieBindingSource, "Classeur", True))
        Me.TextBoxClasseur.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxClasseur.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TextBoxClasseur.Location = New System.Drawing.Point(12, 19)
        Me.TextBoxClasseur.MaxLength = 50
        Me.TextBoxClasseur.Name = "TextBoxClasseur"
        Me.TextBoxClasseur.Size = New System.Drawing.Size(68, 22)
        Me.TextBoxClasseur.TabIndex = 38
        '
        'ComboBoxCategorie
        '
        Me.ComboBoxCategorie.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboBoxCategorie.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboBoxCategorie.BackColor = System.Drawing.Color.Moccasin
        Me.ComboBoxCategorie.DataBindings.Add(New System.Windows.Forms.Binding("SelectedValue", Me.MonnaieBindingSource, "Categorie", True))
        Me.ComboBoxCategorie.DataSource = Me.CategorieBindingSource
        Me.ComboBoxCategorie.DisplayMember = "Categorie"
        Me.ComboBoxCategorie.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBoxCategorie.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ComboBoxCategorie.FormattingEnabled = True
        Me.ComboBoxCategorie.Location = New System.Drawing.Point(454, 96)
        Me.ComboBoxCategorie.MaxLength = 50
        Me.ComboBoxCategorie.Name = "ComboBoxCategorie"
        Me.ComboBoxCategorie.Size = New System.Drawing.Size(132, 24)
        Me.ComboBoxCategorie.TabIndex = 4
        Me.ComboBoxCategorie.ValueMember = "Categorie"
        '
        'CategorieBindingSource
        '
        Me.CategorieBindingSource.DataMember = "Categorie"
        Me.CategorieBindingSource.DataSource = Me.MonnaieDBDataSet
        '
        'TextBoxParticularite
        '
        Me.TextBoxParticularite.BackColor = System.Drawing.Color.Moccasin
        Me.TextBoxParticularite.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.MonnaieBindingSource, "Particularite", True))
        Me.TextBoxParticularite.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxParticularite.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TextBoxParticularite.Location = New System.Drawing.Point(206, 146)
        Me.TextBoxParticularite.MaxLength = 100
        Me.TextBoxParticularite.Name = "TextBoxParticularite"
        Me.TextBoxParticularite.Size = New System.Drawing.Size(378, 22)
        Me.TextBoxParticularite.TabIndex = 8
        '
        'ComboBoxEtat
        '
        Me.ComboBoxEtat.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboBoxEtat.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboBoxEtat.BackColor = System.Drawing.Color.Moccasin
        Me.ComboBoxEtat.DataBindings.Add(New System.Windows.Forms.Binding("SelectedValue", Me.MonnaieBindingSource, "Etat", True))
        Me.ComboBoxEtat.DataSource = Me.EtatBindingSource
        Me.ComboBoxEtat.DisplayMember = "Etat"
        Me.ComboBoxEtat.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBoxEtat.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ComboBoxEtat.FormattingEnabled = True
        Me.ComboBoxEtat.Location = New System.Drawing.Point(626, 357)
        Me.ComboBoxEtat.MaxLength = 50
        Me.ComboBoxEtat.Name = "ComboBoxEtat"
        Me.ComboBoxEtat.Size = New System.Drawing.Size(128, 24)
        Me.ComboBoxEtat.TabIndex = 33
        Me.ComboBoxEtat.ValueMember = "Etat"
        '
        'EtatBindingSource
        '
        Me.EtatBindingSource.DataMember = "Etat"
        Me.EtatBindingSource.DataSource = Me.MonnaieDBDataSet
        '
        'TextBoxGraveur
        '
        Me.TextBoxGraveur.BackColor = System.Drawing.Color.Moccasin
        Me.TextBoxGraveur.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.MonnaieBindingSource, "Graveur", True))
        Me.TextBoxGraveur.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxGraveur.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TextBoxGraveur.Location = New System.Drawing.Point(293, 197)
        Me.TextBoxGraveur.MaxLength = 50
        Me.TextBoxGraveur.Name = "TextBoxGraveur"
        Me.TextBoxGraveur.Size = New System.Drawing.Size(133, 22)
        Me.TextBoxGraveur.TabIndex = 11
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.CalendarMonthBackground = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.DateTimePicker1.CalendarTitleBackColor = System.Drawing.SystemColors.ControlText
        Me.DateTimePicker1.CalendarTitleForeColor = System.Drawing.Color.Transparent
        Me.DateTimePicker1.Checked = False
        Me.DateTimePicker1.CustomFormat = "ddMMyyyy"
        Me.DateTimePicker1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker1.Location = New System.Drawing.Point(144, 197)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(19, 22)
        Me.DateTimePicker1.TabIndex = 8
        Me.DateTimePicker1.TabStop = False
        Me.DateTimePicker1.Value = New Date(2007, 11, 1, 0, 0, 0, 0)
        '
        'TxtBoxDateAcq
        '
        Me.TxtBoxDateAcq.BackColor = System.Drawing.Color.Moccasin
        Me.TxtBoxDateAcq.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.MonnaieBindingSource, "DateAcquisition", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged, "", "d"))
        Me.TxtBoxDateAcq.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtBoxDateAcq.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TxtBoxDateAcq.Location = New System.Drawing.Point(10, 197)
        Me.TxtBoxDateAcq.Name = "TxtBoxDateAcq"
        Me.TxtBoxDateAcq.Size = New System.Drawing.Size(136, 22)
        Me.TxtBoxDateAcq.TabIndex = 9
        '
        'ValeurEstimeeTextBox
        '
        Me.ValeurEstimeeTextBox.BackColor = System.Drawing.Color.Moccasin
        Me.ValeurEstimeeTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.MonnaieBindingSource, "Valeur estimée", True, System.Windows.Forms.DataSourceUpdateMode.OnValidation, ""))
        Me.ValeurEstimeeTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ValeurEstimeeTextBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ValeurEstimeeTextBox.Location = New System.Drawing.Point(417, 358)
        Me.ValeurEstimeeTextBox.Name = "ValeurEstimeeTextBox"
        Me.ValeurEstimeeTextBox.Size = New System.Drawing.Size(58, 22)
        Me.ValeurEstimeeTextBox.TabIndex = 23
        '
        'GroupClasseur
        '
        Me.GroupClasseur.BackColor = System.Drawing.Color.LightGray
        Me.GroupClasseur.Controls.Add(Me.txtBoxPosition)
        Me.GroupClasseur.Controls.Add(Me.txtboxRangee)
        Me.GroupClasseur.Controls.Add(Me.TextBoxClasseur)
        Me.GroupClasseur.Controls.Add(Me.Label11)
        Me.GroupClasseur.Controls.Add(Me.Label10)
        Me.GroupClasseur.Controls.Add(Me.Label9)
        Me.GroupClasseur.Controls.Add(Me.TxtBoxPage)
        Me.GroupClasseur.ForeColor = System.Drawing.Color.Black
        Me.GroupClasseur.Location = New System.Drawing.Point(798, 290)
        Me.GroupClasseur.Name = "GroupClasseur"
        Me.GroupClasseur.Size = New System.Drawing.Size(176, 104)
        Me.GroupClasseur.TabIndex = 37
        Me.GroupClasseur.TabStop = False
        Me.GroupClasseur.Text = "Album"
        '
        'ValTot
        '
        Me.ValTot.ForeColor = System.Drawing.Color.Blue
        Me.ValTot.Name = "ValTot"
        Me.ValTot.Size = New System.Drawing.Size(0, 19)
        '
        'TsUserConnecte
        '
        Me.TsUserConnecte.ForeColor = System.Drawing.Color.Blue
        Me.TsUserConnecte.Name = "TsUserConnecte"
        Me.TsUserConnecte.Size = New System.Drawing.Size(0, 19)
        '
        'ToolStripStatusLabel5
        '
        Me.ToolStripStatusLabel5.ForeColor = System.Drawing.Color.Black
        Me.ToolStripStatusLabel5.Name = "ToolStripStatusLabel5"
        Me.ToolStripStatusLabel5.Size = New System.Drawing.Size(117, 19)
        Me.ToolStripStatusLabel5.Text = "Nombre de lignes"
        '
        'ToolStripNbTotal
        '
        Me.ToolStripNbTotal.ForeColor = System.Drawing.Color.MediumBlue
        Me.ToolStripNbTotal.Name = "ToolStripNbTotal"
        Me.ToolStripNbTotal.Size = New System.Drawing.Size(0, 19)
        '
        'ToolStripStatusLabel6
        '
        Me.ToolStripStatusLabel6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ToolStripStatusLabel6.Name = "ToolStripStatusLabel6"
        Me.ToolStripStatusLabel6.Size = New System.Drawing.Size(12, 19)
        Me.ToolStripStatusLabel6.Text = "|"
        '
        'ToolStripStatusLabel7
        '
        Me.ToolStripStatusLabel7.ForeColor = System.Drawing.Color.Black
        Me.ToolStripStatusLabel7.Name = "ToolStripStatusLabel7"
        Me.ToolStripStatusLabel7.Size = New System.Drawing.Size(206, 19)
        Me.ToolStripStatusLabel7.Text = "Nb Total (somme des Quantités)"
        '
        'ToolStripNbPossede
        '
        Me.ToolStripNbPossede.ForeColor = System.Drawing.Color.MediumBlue
        Me.ToolStripNbPossede.Name = "ToolStripNbPossede"
        Me.ToolStripNbPossede.Size = New System.Drawing.Size(0, 19)
        '
        'ToolStripStatusLabel4
        '
        Me.ToolStripStatusLabel4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ToolStripStatusLabel4.Name = "ToolStripStatusLabel4"
        Me.ToolStripStatusLabel4.Size = New System.Drawing.Size(12, 19)
        Me.ToolStripStatusLabel4.Text = "|"
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.ForeColor = System.Drawing.Color.Black
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(188, 19)
        Me.ToolStripStatusLabel2.Text = "Valeur estimée totale (Cotes) "
        '
        'ToolStripTbTotalCollection
        '
        Me.ToolStripTbTotalCollection.ForeColor = System.Drawing.Color.MediumBlue
        Me.ToolStripTbTotalCollection.Name = "ToolStripTbTotalCollection"
        Me.ToolStripTbTotalCollection.Size = New System.Drawing.Size(0, 19)
        '
        'StatusStrip1
        '
        Me.StatusStrip1.BackColor = System.Drawing.Color.OldLace
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ValTot, Me.TsUserConnecte, Me.ToolStripStatusLabel5, Me.ToolStripNbTotal, Me.ToolStripStatusLabel6, Me.ToolStripStatusLabel7, Me.ToolStripNbPossede, Me.ToolStripStatusLabel4, Me.ToolStripStatusLabel2, Me.ToolStripTbTotalCollection, Me.ToolStripStatusLabel8, Me.ToolStripStatusLabel1, Me.ToolStripPrixTotal, Me.ToolStripStatusLabel3, Me.ToolStripButton8, Me.ToolStripButton9, Me.ToolStripButton4, Me.ToolStripNewVersionDispo})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 679)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.ShowItemToolTips = True
        Me.StatusStrip1.Size = New System.Drawing.Size(989, 24)
        Me.StatusStrip1.SizingGrip = False
        Me.StatusStrip1.TabIndex = 2
        '
        'ToolStripStatusLabel8
        '
        Me.ToolStripStatusLabel8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ToolStripStatusLabel8.Name = "ToolStripStatusLabel8"
        Me.ToolStripStatusLabel8.Size = New System.Drawing.Size(12, 19)
        Me.ToolStripStatusLabel8.Text = "|"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.ForeColor = System.Drawing.Color.Black
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(109, 19)
        Me.ToolStripStatusLabel1.Text = "Coût total (Prix) "
        '
        'ToolStripPrixTotal
        '
        Me.ToolStripPrixTotal.ForeColor = System.Drawing.Color.MediumBlue
        Me.ToolStripPrixTotal.Name = "ToolStripPrixTotal"
        Me.ToolStripPrixTotal.Size = New System.Drawing.Size(0, 19)
        '
        'ToolStripStatusLabel3
        '
        Me.ToolStripStatusLabel3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ToolStripStatusLabel3.Name = "ToolStripStatusLabel3"
        Me.ToolStripStatusLabel3.Size = New System.Drawing.Size(12, 19)
        Me.ToolStripStatusLabel3.Text = "|"
        '
        'ToolStripButton8
        '
        Me.ToolStripButton8.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripButton8.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton8.Image = CType(resources.GetObject("ToolStripButton8.Image"), System.Drawing.Image)
        Me.ToolStripButton8.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton8.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton8.Margin = New System.Windows.Forms.Padding(0, 1, 5, 2)
        Me.ToolStripButton8.Name = "ToolStripButton8"
        Me.ToolStripButton8.Padding = New System.Windows.Forms.Padding(30, 0, 0, 0)
        Me.ToolStripButton8.Size = New System.Drawing.Size(47, 21)
        Me.ToolStripButton8.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        '
        'ToolStripButton9
        '
        Me.ToolStripButton9.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripButton9.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton9.Image = CType(resources.GetObject("ToolStripButton9.Image"), System.Drawing.Image)
        Me.ToolStripButton9.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton9.Margin = New System.Windows.Forms.Padding(0, 1, 5, 2)
        Me.ToolStripButton9.Name = "ToolStripButton9"
        Me.ToolStripButton9.Padding = New System.Windows.Forms.Padding(30, 0, 0, 0)
        Me.ToolStripButton9.Size = New System.Drawing.Size(50, 21)
        Me.ToolStripButton9.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripButton4.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton4.Image = CType(resources.GetObject("ToolStripButton4.Image"), System.Drawing.Image)
        Me.ToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton4.Margin = New System.Windows.Forms.Padding(0, 1, 5, 2)
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Padding = New System.Windows.Forms.Padding(30, 0, 0, 0)
        Me.ToolStripButton4.Size = New System.Drawing.Size(50, 21)
        Me.ToolStripButton4.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        '
        'ToolStripNewVersionDispo
        '
        Me.ToolStripNewVersionDispo.ForeColor = System.Drawing.Color.DarkGreen
        Me.ToolStripNewVersionDispo.IsLink = True
        Me.ToolStripNewVersionDispo.LinkColor = System.Drawing.Color.DarkGreen
        Me.ToolStripNewVersionDispo.Name = "ToolStripNewVersionDispo"
        Me.ToolStripNewVersionDispo.Size = New System.Drawing.Size(176, 19)
        Me.ToolStripNewVersionDispo.Text = "Nouvelle version disponible"
        Me.ToolStripNewVersionDispo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolStripNewVersionDispo.Visible = False
        '
        'PrixAchatTextBox
        '
        Me.PrixAchatTextBox.BackColor = System.Drawing.Color.Moccasin
        Me.PrixAchatTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.MonnaieBindingSource, "PrixAchat", True))
        Me.PrixAchatTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PrixAchatTextBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.PrixAchatTextBox.Location = New System.Drawing.Point(473, 358)
        Me.PrixAchatTextBox.Name = "PrixAchatTextBox"
        Me.PrixAchatTextBox.Size = New System.Drawing.Size(60, 22)
        Me.PrixAchatTextBox.TabIndex = 24
        '
        'PrixAchatLabel
        '
        Me.PrixAchatLabel.BackColor = System.Drawing.Color.Transparent
        Me.PrixAchatLabel.ForeColor = System.Drawing.Color.Blue
        Me.PrixAchatLabel.Location = New System.Drawing.Point(473, 343)
        Me.PrixAchatLabel.Name = "PrixAchatLabel"
        Me.PrixAchatLabel.Size = New System.Drawing.Size(55, 13)
        Me.PrixAchatLabel.TabIndex = 119
        Me.PrixAchatLabel.Text = "Prix"
        '
        'txtboxNbTirages
        '
        Me.txtboxNbTirages.BackColor = System.Drawing.Color.Moccasin
        Me.txtboxNbTirages.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.MonnaieBindingSource, "NbTirage", True))
        Me.txtboxNbTirages.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtboxNbTirages.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtboxNbTirages.Location = New System.Drawing.Point(626, 302)
        Me.txtboxNbTirages.MaxLength = 50
        Me.txtboxNbTirages.Name = "txtboxNbTirages"
        Me.txtboxNbTirages.Size = New System.Drawing.Size(128, 22)
        Me.txtboxNbTirages.TabIndex = 32
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.ForeColor = System.Drawing.Color.Blue
        Me.Label4.Location = New System.Drawing.Point(335, 362)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(78, 13)
        Me.Label4.TabIndex = 131
        Me.Label4.Text = "Neuf"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.ForeColor = System.Drawing.Color.Blue
        Me.Label17.Location = New System.Drawing.Point(314, 406)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(100, 13)
        Me.Label17.TabIndex = 133
        Me.Label17.Text = "Oblitéré"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'CoteNCTextBox
        '
        Me.CoteNCTextBox.BackColor = System.Drawing.Color.Moccasin
        Me.CoteNCTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.MonnaieBindingSource, "Valeur estiméeNC", True))
        Me.CoteNCTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CoteNCTextBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.CoteNCTextBox.Location = New System.Drawing.Point(417, 379)
        Me.CoteNCTextBox.Name = "CoteNCTextBox"
        Me.CoteNCTextBox.Size = New System.Drawing.Size(58, 22)
        Me.CoteNCTextBox.TabIndex = 26
        '
        'CoteOtextBox
        '
        Me.CoteOtextBox.BackColor = System.Drawing.Color.Moccasin
        Me.CoteOtextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.MonnaieBindingSource, "Valeur estiméeO", True))
        Me.CoteOtextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CoteOtextBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.CoteOtextBox.Location = New System.Drawing.Point(417, 400)
        Me.CoteOtextBox.Name = "CoteOtextBox"
        Me.CoteOtextBox.Size = New System.Drawing.Size(58, 22)
        Me.CoteOtextBox.TabIndex = 29
        '
        'PrixNCTextBox
        '
        Me.PrixNCTextBox.BackColor = System.Drawing.Color.Moccasin
        Me.PrixNCTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.MonnaieBindingSource, "PrixAchatNC", True))
        Me.PrixNCTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PrixNCTextBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.PrixNCTextBox.Location = New System.Drawing.Point(473, 379)
        Me.PrixNCTextBox.Name = "PrixNCTextBox"
        Me.PrixNCTextBox.Size = New System.Drawing.Size(60, 22)
        Me.PrixNCTextBox.TabIndex = 27
        '
        'PrixOTextBox
        '
        Me.PrixOTextBox.BackColor = System.Drawing.Color.Moccasin
        Me.PrixOTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.MonnaieBindingSource, "PrixAchatO", True))
        Me.PrixOTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PrixOTextBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.PrixOTextBox.Location = New System.Drawing.Point(473, 400)
        Me.PrixOTextBox.Name = "PrixOTextBox"
        Me.PrixOTextBox.Size = New System.Drawing.Size(60, 22)
        Me.PrixOTextBox.TabIndex = 30
        '
        'QuantitéNCTextBox
        '
        Me.QuantitéNCTextBox.BackColor = System.Drawing.Color.Moccasin
        Me.QuantitéNCTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.MonnaieBindingSource, "QtiteNC", True, System.Windows.Forms.DataSourceUpdateMode.OnValidation, ""))
        Me.QuantitéNCTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QuantitéNCTextBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.QuantitéNCTextBox.Location = New System.Drawing.Point(531, 379)
        Me.QuantitéNCTextBox.MaxLength = 4
        Me.QuantitéNCTextBox.Name = "QuantitéNCTextBox"
        Me.QuantitéNCTextBox.Size = New System.Drawing.Size(55, 22)
        Me.QuantitéNCTextBox.TabIndex = 28
        '
        'QuantitéOTextBox
        '
        Me.QuantitéOTextBox.BackColor = System.Drawing.Color.Moccasin
        Me.QuantitéOTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.MonnaieBindingSource, "QtiteO", True, System.Windows.Forms.DataSourceUpdateMode.OnValidation, ""))
        Me.QuantitéOTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QuantitéOTextBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.QuantitéOTextBox.Location = New System.Drawing.Point(531, 400)
        Me.QuantitéOTextBox.MaxLength = 4
        Me.QuantitéOTextBox.Name = "QuantitéOTextBox"
        Me.QuantitéOTextBox.Size = New System.Drawing.Size(55, 22)
        Me.QuantitéOTextBox.TabIndex = 31
        '
        'LabelAfficherTout
        '
        Me.LabelAfficherTout.AccessibleDescription = "Afficher tout"
        Me.LabelAfficherTout.AccessibleName = "Afficher tout"
        Me.LabelAfficherTout.AutoSize = True
        Me.LabelAfficherTout.BackColor = System.Drawing.Color.WhiteSmoke
        Me.LabelAfficherTout.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LabelAfficherTout.Font = New System.Drawing.Font("Verdana", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle))
        Me.LabelAfficherTout.Location = New System.Drawing.Point(579, 43)
        Me.LabelAfficherTout.Name = "LabelAfficherTout"
        Me.LabelAfficherTout.Size = New System.Drawing.Size(89, 13)
        Me.LabelAfficherTout.TabIndex = 140
        Me.LabelAfficherTout.Text = "Afficher tout"
        Me.LabelAfficherTout.Visible = False
        '
        'pPreview
        '
        Me.pPreview.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.pPreview.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.pPreview.ClientSize = New System.Drawing.Size(400, 300)
        Me.pPreview.Document = Me.pDoc
        Me.pPreview.Enabled = True
        Me.pPreview.Icon = CType(resources.GetObject("pPreview.Icon"), System.Drawing.Icon)
        Me.pPreview.Name = "pPreview"
        Me.pPreview.Visible = False
        '
        'txtLien
        '
        Me.txtLien.AccessibleDescription = "url"
        Me.txtLien.AccessibleName = "url"
        Me.txtLien.BackColor = System.Drawing.Color.Transparent
        Me.txtLien.Cursor = System.Windows.Forms.Cursors.Hand
        Me.txtLien.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.MonnaieBindingSource, "Lien", True))
        Me.txtLien.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLien.ForeColor = System.Drawing.Color.DarkGreen
        Me.txtLien.Location = New System.Drawing.Point(649, 412)
        Me.txtLien.Name = "txtLien"
        Me.txtLien.Size = New System.Drawing.Size(327, 15)
        Me.txtLien.TabIndex = 36
        Me.txtLien.Text = "http://www.exemple-logiciel.example"
        '
        'TextBoxLien
        '
        Me.TextBoxLien.AccessibleDescription = "Lien hypertexte"
        Me.TextBoxLien.AccessibleName = "Lien hypertexte"
        Me.TextBoxLien.BackColor = System.Drawing.Color.Moccasin
        Me.TextBoxLien.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.MonnaieBindingSource, "Lien", True))
        Me.TextBoxLien.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxLien.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TextBoxLien.Location = New System.Drawing.Point(649, 409)
        Me.TextBoxLien.MaxLength = 255
        Me.TextBoxLien.Name = "TextBoxLien"
        Me.TextBoxLien.Size = New System.Drawing.Size(327, 22)
        Me.TextBoxLien.TabIndex = 36
        Me.TextBoxLien.Text = "aa"
        Me.TextBoxLien.Visible = False
        '
        'ComboSerie
        '
        Me.ComboSerie.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboSerie.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboSerie.BackColor = System.Drawing.Color.Moccasin
        Me.ComboSerie.DataBindings.Add(New System.Windows.Forms.Binding("SelectedValue", Me.MonnaieBindingSource, "Serie", True))
        Me.ComboSerie.DataSource = Me.BindingSourceSerie
        Me.ComboSerie.DisplayMember = "Serie"
        Me.ComboSerie.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboSerie.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ComboSerie.FormattingEnabled = True
        Me.ComboSerie.Location = New System.Drawing.Point(206, 247)
        Me.ComboSerie.MaxLength = 100
        Me.ComboSerie.Name = "ComboSerie"
        Me.ComboSerie.Size = New System.Drawing.Size(378, 24)
        Me.ComboSerie.TabIndex = 15
        Me.ComboSerie.ValueMember = "Serie"
        '
        'BindingSourceSerie
        '
        Me.BindingSourceSerie.DataMember = "Serie"
        Me.BindingSourceSerie.DataSource = Me.MonnaieDBDataSet
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.ForeColor = System.Drawing.Color.Blue
        Me.Label18.Location = New System.Drawing.Point(205, 231)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(31, 13)
        Me.Label18.TabIndex = 149
        Me.Label18.Text = "Série"
        '
        'DataDBDataSet
        '
        Me.DataDBDataSet.DataSetName = "DataDBDataSet"
        Me.DataDBDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(599, 120)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(52, 48)
        Me.Button1.TabIndex = 150
        Me.Button1.Text = "TRANSFERT"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'DevisesBindingSource1
        '
        Me.DevisesBindingSource1.DataMember = "Devises"
        Me.DevisesBindingSource1.DataSource = Me.MonnaieDBDataSet
        '
        'PaysBindingSource1
        '
        Me.PaysBindingSource1.DataMember = "Pays"
        Me.PaysBindingSource1.DataSource = Me.MonnaieDBDataSet
        '
        'DateBindingSource
        '
        Me.DateBindingSource.DataMember = "Date"
        Me.DateBindingSource.DataSource = Me.MonnaieDBDataSet
        '
        'MonnaieTableAdapter
        '
        Me.MonnaieTableAdapter.ClearBeforeFill = True
        '
        'PaysBindingSource
        '
        Me.PaysBindingSource.DataMember = "Pays"
        Me.PaysBindingSource.DataSource = Me.MonnaieDBDataSet
        '
        'PaysTableAdapter
        '
        Me.PaysTableAdapter.ClearBeforeFill = True
        '
        'DevisesTableAdapter
        '
        Me.DevisesTableAdapter.ClearBeforeFill = True
        '
        'MatièreTableAdapter
        '
        Me.MatièreTableAdapter.ClearBeforeFill = True
        '
        'CouleurTableAdapter
        '
        Me.CouleurTableAdapter.ClearBeforeFill = True
        '
        'DateTableAdapter
        '
        Me.DateTableAdapter.ClearBeforeFill = True
        '
        'CategorieTableAdapter
        '
        Me.CategorieTableAdapter.ClearBeforeFill = True
        '
        'EtatTableAdapter
        '
        Me.EtatTableAdapter.ClearBeforeFill = True
        '
        'SequenceBindingSource
        '
        Me.SequenceBindingSource.DataMember = "Sequence"
        Me.SequenceBindingSource.DataSource = Me.MonnaieDBDataSet
        '
        'SequenceTableAdapter
        '
        Me.SequenceTableAdapter.ClearBeforeFill = True
        '
        'SerieTableAdapter
        '
        Me.SerieTableAdapter.ClearBeforeFill = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(551, 170)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(75, 23)
        Me.Button3.TabIndex = 172
        Me.Button3.Text = "YetT"
        Me.Button3.UseVisualStyleBackColor = True
        Me.Button3.Visible = False
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(488, 220)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(132, 23)
        Me.Button5.TabIndex = 173
        Me.Button5.Text = "Supprimer PHPSESSID"
        Me.Button5.UseVisualStyleBackColor = True
        Me.Button5.Visible = False
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(511, 273)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(101, 23)
        Me.Button7.TabIndex = 174
        Me.Button7.Text = "Redim Images"
        Me.Button7.UseVisualStyleBackColor = True
        Me.Button7.Visible = False
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(459, 247)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(52, 48)
        Me.Button8.TabIndex = 175
        Me.Button8.Text = "Effacer YT"
        Me.Button8.UseVisualStyleBackColor = True
        Me.Button8.Visible = False
        '
        'ContextMenuDrapeau
        '
        Me.ContextMenuDrapeau.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem23, Me.ToolStripMenuItem25})
        Me.ContextMenuDrapeau.Name = "ContextMenuStrip1"
        Me.ContextMenuDrapeau.Size = New System.Drawing.Size(268, 52)
        '
        'ToolStripMenuItem23
        '
        Me.ToolStripMenuItem23.Name = "ToolStripMenuItem23"
        Me.ToolStripMenuItem23.Size = New System.Drawing.Size(267, 24)
        Me.ToolStripMenuItem23.Text = "Supprimer l'image du pays"
        '
        'ToolStripMenuItem25
        '
        Me.ToolStripMenuItem25.Name = "ToolStripMenuItem25"
        Me.ToolStripMenuItem25.Size = New System.Drawing.Size(267, 24)
        Me.ToolStripMenuItem25.Text = "Choisir une image pour le pays"
        '
        'ContextMenuStrip2
        '
        Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SupprimerTSMenu, Me.ToolStripMenuItem27, Me.DupliquerTSMenu, Me.DeplacerTSMenu, Me.TransfererTSMenu, Me.ToolStripMenuItem18, Me.RechercherLimageToolStripMenuItem1})
        Me.ContextMenuStrip2.Name = "ContextMenuStrip2"
        Me.ContextMenuStrip2.Size = New System.Drawing.Size(265, 136)
        '
        'SupprimerTSMenu
        '
        Me.SupprimerTSMenu.Name = "SupprimerTSMenu"
        Me.SupprimerTSMenu.Size = New System.Drawing.Size(264, 24)
        Me.SupprimerTSMenu.Text = "Supprimer"
        '
        'ToolStripMenuItem27
        '
        Me.ToolStripMenuItem27.Name = "ToolStripMenuItem27"
        Me.ToolStripMenuItem27.Size = New System.Drawing.Size(261, 6)
        '
        'DupliquerTSMenu
        '
        Me.DupliquerTSMenu.Name = "DupliquerTSMenu"
        Me.DupliquerTSMenu.Size = New System.Drawing.Size(264, 24)
        Me.DupliquerTSMenu.Text = "Dupliquer"
        '
        'DeplacerTSMenu
        '
        Me.DeplacerTSMenu.Name = "DeplacerTSMenu"
        Me.DeplacerTSMenu.Size = New System.Drawing.Size(264, 24)
        Me.DeplacerTSMenu.Text = "Déplacer (changer le numéro)"
        '
        'TransfererTSMenu
        '
        Me.TransfererTSMenu.Name = "TransfererTSMenu"
        Me.TransfererTSMenu.Size = New System.Drawing.Size(264, 24)
        Me.TransfererTSMenu.Text = "Transférer vers autre collection"
        '
        'ToolStripMenuItem18
        '
        Me.ToolStripMenuItem18.Name = "ToolStripMenuItem18"
        Me.ToolStripMenuItem18.Size = New System.Drawing.Size(261, 6)
        '
        'RechercherLimageToolStripMenuItem1
        '
        Me.RechercherLimageToolStripMenuItem1.Name = "RechercherLimageToolStripMenuItem1"
        Me.RechercherLimageToolStripMenuItem1.Size = New System.Drawing.Size(264, 24)
        Me.RechercherLimageToolStripMenuItem1.Text = "Rechercher l'image"
        '
        'Button13
        '
        Me.Button13.Location = New System.Drawing.Point(67, 114)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(38, 23)
        Me.Button13.TabIndex = 176
        Me.Button13.Text = "Button13"
        Me.Button13.UseVisualStyleBackColor = True
        Me.Button13.Visible = False
        '
        'Accueil
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(146, Byte), Integer), CType(CType(202, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(989, 703)
        Me.Controls.Add(Me.TextBoxSearch)
        Me.Controls.Add(Me.PictureBoxSearch)
        Me.Controls.Add(Me.Button13)
        Me.Controls.Add(Me.QuantitéOTextBox)
        Me.Controls.Add(Me.PrixOTextBox)
        Me.Controls.Add(Me.CoteOtextBox)
        Me.Controls.Add(Me.QuantitéNCTextBox)
        Me.Controls.Add(Me.PrixNCTextBox)
        Me.Controls.Add(Me.CoteNCTextBox)
        Me.Controls.Add(Me.QuantitéTextBox)
        Me.Controls.Add(Me.PrixAchatTextBox)
        Me.Controls.Add(Me.Button10)
        Me.Controls.Add(Me.ComboBoxEtat)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.NotesTextBox)
        Me.Controls.Add(Me.NotesLabel)
        Me.Controls.Add(Me.TxtBoxDateAcq)
        Me.Controls.Add(Me.txtboxNbTirages)
        Me.Controls.Add(Me.CouleurComboBox)
        Me.Controls.Add(Me.Button12)
        Me.Controls.Add(Me.Button11)
        Me.Controls.Add(Me.Button9)
        Me.Controls.Add(Me.TextBoxGraveur)
        Me.Controls.Add(Me.TextBoxParticularite)
        Me.Controls.Add(Me.ComboBoxCategorie)
        Me.Controls.Add(Me.CheckBoxPercee)
        Me.Controls.Add(Me.CheckBoxPossession)
        Me.Controls.Add(Me.txtboxPoid)
        Me.Controls.Add(Me.TxtboxDiametre)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.DevisesComboBox)
        Me.Controls.Add(Me.AnnéeTextBox)
        Me.Controls.Add(Me.Valeur_facialeTextBox)
        Me.Controls.Add(Me.MatièreComboBox)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.EpoqueLabel)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Valeur_facialeLabel)
        Me.Controls.Add(Me.MatièreLabel)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.AnnéeLabel)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.DevisesLabel)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.ComboSerie)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.IDTextBox)
        Me.Controls.Add(Me.PaysComboBox)
        Me.Controls.Add(Me.IDLabel)
        Me.Controls.Add(Me.PaysLabel)
        Me.Controls.Add(Me.DrapeauPicturebx)
        Me.Controls.Add(Me.ValeurEstimeeTextBox)
        Me.Controls.Add(Me.GroupClasseur)
        Me.Controls.Add(Me.Valeur_estiméeLabel)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.PrixAchatLabel)
        Me.Controls.Add(Me.TextBoxCollecCourante)
        Me.Controls.Add(Me.AversPictureBox)
        Me.Controls.Add(Me.Button_Paste)
        Me.Controls.Add(Me.Button_Sup_Image)
        Me.Controls.Add(Me.BtAvers)
        Me.Controls.Add(Me.Button8)
        Me.Controls.Add(Me.DateTimePicker1)
        Me.Controls.Add(Me.Button7)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.PictureSite)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.txtLien)
        Me.Controls.Add(Me.ButtonEditer)
        Me.Controls.Add(Me.TextBoxLien)
        Me.Controls.Add(Me.LabelAfficherTout)
        Me.Controls.Add(Me.MonnaieDataGridView)
        Me.Controls.Add(Me.MonnaieBindingNavigator)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MsQuitter)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.DoubleBuffered = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MsQuitter
        Me.Name = "Accueil"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Ma Collection de timbres"
        Me.MsQuitter.ResumeLayout(False)
        Me.MsQuitter.PerformLayout()
        CType(Me.MonnaieBindingNavigator, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MonnaieBindingNavigator.ResumeLayout(False)
        Me.MonnaieBindingNavigator.PerformLayout()
        CType(Me.MonnaieBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MonnaieDBDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PaysBindingSource2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PaysBindingSource2.Sort = "Pays"
        CType(Me.DevisesBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MatièreBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CouleurBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MonnaieDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AversPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStripAvers.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureSite, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxSearch, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DrapeauPicturebx, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CategorieBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EtatBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupClasseur.ResumeLayout(False)
        Me.GroupClasseur.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        CType(Me.BindingSourceSerie, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BindingSourceSerie.Sort = "Serie"
        CType(Me.DataDBDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DevisesBindingSource1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PaysBindingSource1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DateBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PaysBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SequenceBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuDrapeau.ResumeLayout(False)
        Me.ContextMenuStrip2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
