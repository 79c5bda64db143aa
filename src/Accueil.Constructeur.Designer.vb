Partial Class Accueil
    Inherits System.Windows.Forms.Form

    Friend WithEvents LabelAfficherTout As System.Windows.Forms.Label
    Friend WithEvents ToolStripButton10 As System.Windows.Forms.ToolStripButton
    Friend WithEvents psd As System.Windows.Forms.PageSetupDialog
    Friend WithEvents pDoc As System.Drawing.Printing.PrintDocument
    Friend WithEvents pPreview As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripStatusLabel4 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripTbTotalCollection As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel8 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents SupprimerFicheToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AfficherToutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents RestaurerLaBaseDeDonnéeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DéverrouillageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SupportTechniqueToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NameCouleur As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SommaireToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents RéappliquerDerniereRechercheToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LibéllésPersonnalisésToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripButton7 As System.Windows.Forms.ToolStripButton
    Friend WithEvents PrixAchatTextBox As System.Windows.Forms.TextBox
    Friend WithEvents txtboxNbTirages As System.Windows.Forms.TextBox
    Friend WithEvents ToolStripButton8 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton9 As System.Windows.Forms.ToolStripButton
    Friend WithEvents TextBoxCollecCourante As System.Windows.Forms.TextBox
    Friend WithEvents SequenceBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents SequenceTableAdapter As MonnaieDBDataSetTableAdapters.SequenceTableAdapter
    Friend WithEvents NameNuméro_Fiche As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CollectionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NouvelleCollectionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OuvrirUneCollectionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SupprimerUneCollectionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents RéinitialiserLaBaseDeDonnéeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    Public Sub New()
        RECHARGER_PAYS = False
        RECHARGER_DEVISE = False
        RECHARGER_CATEGORIE = False
        RECHARGER_SERIE = False
        RECHARGER_ETAT = False
        RECHARGER_COULEUR = False
        RECHARGER_MATIERE = False
        CHAMPS_FILTRE = "Afficher tout"
        VALEUR_FILTRE = ""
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
        SITE_MIROIR = False
        SAVE_IMAGE = False
        LIAISON_IMAGE = True
        NBENVOI = 0
        VCOMP = False
        VERSION_COURANTE = "6.30"
        TEST_MAINTENANCE = False
        LANCEUNIQUE = 0
        WINDOWS_STATE = 0
        ORIGINE_LANCRECAP = ""
        STRINGSORT = ""
        RESETSORT = True
        webClient = New System.Net.WebClient()
        COULEUR = New String(9) {}
        CHECK_COULEUR = New Boolean(9) {}
        PROPOSER_OUVRIR_COLLECTION = False
        ORDRE_EXCEL = New Integer(50) {}
        REDESSINER = False
        FrmRecap = New Recap()
        RESTAURE_EXIT = False
        NEW_VERSION = ""
        USE_IMAGE_FOND = False
        IMAGE_FOND = ""
        LAB1 = ""
        LAB2 = ""
        AUTORISER_DRAG = False
        isDragging = False
        isResizing = False
        isResizingV = False
        EXIST_DEPLACEMENTS = False
        TAILLE_BASE_REPARATION = 3000.0F
        VERSION_OLE = "12"
        DEJA_COMPACTEE = False
        currentCharIndex = 0
        drawFont = New System.Drawing.Font("Arial", 12.0F)
        drawBrush = New System.Drawing.SolidBrush(System.Drawing.Color.Black)
        drawFormat = New System.Drawing.StringFormat() With {.Alignment = System.Drawing.StringAlignment.Near}
        InitializeComponent()
        System.Windows.Forms.Application.EnableVisualStyles()
        System.Windows.Forms.Application.DoEvents()
    End Sub

End Class
