Partial Class Accueil
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer
    Friend WithEvents AdministrationDesDonnéesToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AnnéeLabel As Label
    Friend WithEvents AversLabel As Label
    Friend WithEvents BindingSourceSerie As BindingSource
    Friend WithEvents Button4 As Button
    Friend WithEvents CategorieBindingSource As BindingSource
    Friend WithEvents CheckBoxPercee As CheckBox
    Friend WithEvents CommanderToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CopierDansLaVidéothèqueCouranteToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CopierToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DataDBDataSet As DataDBDataSet
    Friend WithEvents DateTimePicker1 As DateTimePicker
    Friend WithEvents DeviseToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents DevisesBindingSource As BindingSource
    Friend WithEvents DevisesBindingSource1 As BindingSource
    Friend WithEvents DevisesLabel As Label
    Friend WithEvents DrapeauPicturebx As PictureBox
    Friend WithEvents DéplacerDansUneAutreCollectionToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents EtatBindingSource As BindingSource
    Friend WithEvents FiltresCumulatifsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents FiltresParDéfautToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents GroupClasseur As GroupBox
    Friend WithEvents Label10 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents Label19 As Label
    Friend WithEvents Label20 As Label
    Friend WithEvents Label21 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents MatièreBindingSource As BindingSource
    Friend WithEvents MyPrintDocument As System.Drawing.Printing.PrintDocument
    Friend WithEvents NotesLabel As Label
    Friend WithEvents OpenFileDialog1 As OpenFileDialog
    Friend WithEvents ParChampsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ParametresToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents PaysBindingSource1 As BindingSource
    Friend WithEvents PaysBindingSource2 As BindingSource
    Friend WithEvents PaysLabel As Label
    Friend WithEvents PaysToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents PersonnaliserToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents PictureBox2 As PictureBox
    Friend WithEvents PictureSite As PictureBox
    Friend WithEvents QuantitéTextBox As TextBox
    Friend WithEvents QuitterToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents RechercherImagesSurInternetToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents RechercherToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents RenommerUneCollectionToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ReversLabel As Label
    Friend WithEvents SQLQueryToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SerieTableAdapter As MonnaieDBDataSetTableAdapters.SerieTableAdapter
    Friend WithEvents TableauRécapitulatifToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents TextBoxAtelier As TextBox
    Friend WithEvents TextBoxCheminAvers As TextBox
    Friend WithEvents TextBoxCheminRevers As TextBox
    Friend WithEvents TextBoxClasseur As TextBox
    Friend WithEvents TextBoxLieu As TextBox
    Friend WithEvents ToolStripButton1 As ToolStripButton
    Friend WithEvents ToolStripButton11 As ToolStripButton
    Friend WithEvents ToolStripButton2 As ToolStripButton
    Friend WithEvents ToolStripButton6 As ToolStripButton
    Friend WithEvents ToolStripMenuItem10 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem11 As ToolStripSeparator
    Friend WithEvents ToolStripMenuItem12 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem13 As ToolStripSeparator
    Friend WithEvents ToolStripMenuItem14 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem15 As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator3 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator4 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator5 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator6 As ToolStripSeparator
    Friend WithEvents ToolStripSplitButton1 As ToolStripSplitButton
    Friend WithEvents ToolStripStatusLabel1 As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel3 As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel5 As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel6 As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel7 As ToolStripStatusLabel
    Friend WithEvents TxtBoxDateAcq As TextBox
    Friend WithEvents TxtBoxPage As TextBox
    Friend WithEvents ValTot As ToolStripStatusLabel
    Friend WithEvents Valeur_facialeLabel As Label
    Friend WithEvents ValeursParDéfautToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents txtBoxPosition As TextBox
    Friend WithEvents txtboxRangee As TextBox

    Friend WithEvents Label1 As Label
    Friend WithEvents Button1 As Button

    ' Champs lus par le chargement et les fonctions de la fenêtre ; New() leur donne leur valeur de départ.
    Public CHEMIN_BASE As String
    Public VERSION_OLE As String
    Public VERSION_COURANTE As String
    Public NEW_VERSION As String
    Public COULEUR() As String
    Public CHECK_COULEUR() As Boolean
    Public USE_IMAGE_FOND As Boolean
    Public IMAGE_FOND As String
    Public NUMERO_THEME As Integer
    Public SCALEFACTORY As Single
    Public COEFVERTICAL As Single = 1
    Public POLICE As String
    Public STRINGSORT As String
    Public RESETSORT As Boolean
    Public PROPOSER_OUVRIR_COLLECTION As Boolean
    Public PAYS_DEFAUT, DEVISE_DEFAUT, CATEGORIE_DEFAUT, ETAT_DEFAUT, DATE_DEFAUT As String
    Public CHAMPS_FILTRE, VALEUR_FILTRE, CHAMPS_FILTRE_RECAP, VALEUR_FILTRE_RECAP As String
    Public DERNIERE_RECHERCHE As String
    Public COLONNES_A_EXPORTER() As Boolean
    Public ORDRE_EXCEL() As Integer
    Public RECHARGER_SERIE As Boolean
    Public FLAG_SUP_ADD As Boolean
    Public AR, AC As String
    Public AFFICHE_AVERS_REVERS As String
    Public SITE_MIROIR As Boolean
    Public NBENVOI As Integer
    Public LANCEUNIQUE As Integer
    Public ORIGINE_LANCRECAP As String
    Public REDESSINER As Boolean
    Public FrmRecap As Recap
    Public DEJA_COMPACTEE As Boolean
    Public EXIST_DEPLACEMENTS As Boolean
    Public webClient As System.Net.WebClient
    Dim drawFormat As StringFormat
    Dim isResizing, isResizingV As Boolean
    Dim startX, startY, startWidth, startHeight As Integer

End Class
