Partial Class Accueil
    Inherits System.Windows.Forms.Form

    Friend WithEvents SupprimerUneCollectionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents RéinitialiserLaBaseDeDonnéeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents CoteNCTextBox As TextBox
    Friend WithEvents CoteOtextBox As TextBox
    Friend WithEvents PrixNCTextBox As TextBox
    Friend WithEvents PrixOTextBox As TextBox
    Friend WithEvents QuantitéNCTextBox As TextBox
    Friend WithEvents QuantitéOTextBox As TextBox

    Public Sub New()
        MyBase.New()
        RECHARGER_PAYS = False
        RECHARGER_DEVISE = False
        RECHARGER_CATEGORIE = False
        RECHARGER_SERIE = False
        RECHARGER_ETAT = False
        RECHARGER_COULEUR = False
        RECHARGER_MATIERE = False
        CHAMPS_FILTRE = "Afficher tout"
        CHAMPS_FILTRE_RECAP = "Afficher tout"
        VALEUR_FILTRE_RECAP = ""
        COLONNES_A_EXPORTER = New Boolean(50) {}
        STATUT2 = 0
        FLAG_SUP_ADD = False
        DERNIERE_RECHERCHE = ""
        DRAG_COLONNE = False
        DEMARRAGE = True
        AR = ""
        AC = ""
        FrmNAV = New frm_Navigateur()
        SAVE_IMAGE = False
        LIAISON_IMAGE = True
        ENCREATION = False
        NBENVOI = 0
        VCOMP = False
        VERSION_COURANTE = "5.00"
        TELECHARGEMENT_EN_COURS = False
        LANCEUNIQUE = 0
        WEB_CLIENT = New System.Net.WebClient()
        SUFFIX_URL = "www.editeur-logiciel.example"
        WINDOWS_STATE = 0
        RESTAURE_EXIT = False
        ORIGINE_LANCRECAP = ""
        FrmRecap = New Recap()
        STRINGSORT = ""
        RESETSORT = True
        webClient = New System.Net.WebClient()
        CCOULEUR = New String(9) {}
        CHECK_COULEUR = New Boolean(9) {}
        ORDRE_EXCEL = New Integer(50) {}
        REDESSINER = False
        ERRORACCESCONCURENTIEL = False
        NEW_VERSION = ""
        USE_IMAGE_FOND = False
        IMAGE_FOND = ""
        LAB1 = ""
        LAB2 = ""
        DEJA_COMPACTEE = False
        AUTORISER_DRAG = False
        isDragging = False
        isResizing = False
        isResizingV = False
        EXIST_DEPLACEMENTS = False
        CTRL = False
        TAILLE_BASE_REPARATION = 3000.0F
        VERSION_OLE = "12"
        ' Cette opération est requise par le concepteur Windows Form.
        InitializeComponent()
        Application.EnableVisualStyles()
        Application.DoEvents()
    End Sub

    Friend WithEvents LabelAfficherTout As System.Windows.Forms.Label
    Friend WithEvents ToolStripButton10 As System.Windows.Forms.ToolStripButton
    Friend WithEvents psd As System.Windows.Forms.PageSetupDialog
    Friend WithEvents pDoc As System.Drawing.Printing.PrintDocument
    Friend WithEvents pPreview As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ImprimerLaFicheCouranteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImprimerLesFichesDeLaListeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RenommerUneCollectionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtLien As System.Windows.Forms.Label
    Friend WithEvents ButtonEditer As System.Windows.Forms.Button
    Friend WithEvents TextBoxLien As System.Windows.Forms.TextBox

    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents ComboSerie As System.Windows.Forms.ComboBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents DataDBDataSet As DataDBDataSet
    Friend WithEvents BindingSourceSerie As BindingSource
    Friend WithEvents SerieTableAdapter As Collec.MonnaieDBDataSetTableAdapters.SerieTableAdapter
    Friend WithEvents SériesToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripButton11 As ToolStripButton
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents SaisirManuellementToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ImporterDepuisInternetToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripStatusLabel1 As ToolStripStatusLabel
    Friend WithEvents ToolStripPrixTotal As ToolStripStatusLabel
End Class
