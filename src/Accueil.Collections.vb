Partial Public Class Accueil

    '************************************************************
    ' Les collections : nouvelle, ouvrir, renommer, supprimer
    '************************************************************

    Private Sub NouvelleCollectionToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NouvelleCollectionToolStripMenuItem.Click
        Dim nom As String = Trim(InputBox("Nom de la nouvelle collection :", "Nouvelle collection"))
        If Not NomDeCollectionValide(nom) Then Exit Sub
        SaveEnregistrement()
        SequenceTableAdapter.CreerNewCollection(0, nom, "")
        OuvrirCollection(nom)
    End Sub

    Private Sub OuvrirUneCollectionToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OuvrirUneCollectionToolStripMenuItem.Click, TextBoxCollecCourante.MouseDown
        Dim nom As String = ChoixCollection.Choisir("Ouvrir une collection", "Collection à ouvrir :")
        If nom = "" Or nom = NOM_COLLEC_COURANTE Then Exit Sub
        SaveEnregistrement()
        OuvrirCollection(nom)
    End Sub

    ''' <summary>
    ''' Quand la collection du dernier lancement n'est pas dans la base, le lancement en a ouvert une autre :
    ''' le choix est proposé s'il y en a plusieurs.
    ''' </summary>
    Private Sub Accueil_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        If Not PROPOSER_OUVRIR_COLLECTION Then Exit Sub
        PROPOSER_OUVRIR_COLLECTION = False
        If ListeDesCollections().Count < 2 Then Exit Sub
        Dim nom As String = ChoixCollection.Choisir("Ouvrir une collection", "La collection ouverte précédemment est introuvable dans cette base." & vbCrLf & "Collection à ouvrir :")
        If nom <> "" And nom <> NOM_COLLEC_COURANTE Then OuvrirCollection(nom)
    End Sub

    Private Sub SupprimerUneCollectionToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SupprimerUneCollectionToolStripMenuItem.Click
        Dim nom As String = ChoixCollection.Choisir("Supprimer une collection", "Collection à supprimer :")
        If nom = "" Then Exit Sub
        If MsgBox("La collection " & nom & " et ses " & CInt(MonnaieTableAdapter.CountCollecType(nom)) & " fiche(s) vont être supprimées définitivement." & vbCrLf & "Voulez-vous continuer ?", MsgBoxStyle.YesNo Or MsgBoxStyle.Exclamation, "Supprimer une collection") <> MsgBoxResult.Yes Then Exit Sub
        If nom <> NOM_COLLEC_COURANTE Then SaveEnregistrement()
        ExecuterSQL("DELETE FROM Monnaie WHERE COL_TYPE = ?", nom)
        ExecuterSQL("DELETE FROM Sequence WHERE COL_TYPE = ?", nom)
        ' Comme au lancement : la collection courante supprimée laisse la place à une autre ; sans autre
        ' collection, elle est recréée vide.
        If nom = NOM_COLLEC_COURANTE Then
            If SequenceTableAdapter.CollecMax IsNot Nothing Then
                nom = SequenceTableAdapter.CollecMax.ToString
            Else
                SequenceTableAdapter.CreerNewCollection(0, nom, "")
            End If
        Else
            nom = NOM_COLLEC_COURANTE
        End If
        OuvrirCollection(nom)
    End Sub

    ''' <summary>
    ''' Renomme la collection dans ses fiches (Monnaie) et dans Sequence ; la collection courante garde son nouveau nom.
    ''' </summary>
    Sub RenommerLaCollection(ByVal ancien As String, ByVal nouveau As String)
        SaveEnregistrement()
        ExecuterSQL("UPDATE Monnaie SET COL_TYPE = ? WHERE COL_TYPE = ?", nouveau, ancien)
        ExecuterSQL("UPDATE Sequence SET COL_TYPE = ? WHERE COL_TYPE = ?", nouveau, ancien)
        OuvrirCollection(If(ancien = NOM_COLLEC_COURANTE, nouveau, NOM_COLLEC_COURANTE))
    End Sub

    ''' <summary>
    ''' Un nom vide ou déjà pris par une collection est refusé avec son message.
    ''' </summary>
    Function NomDeCollectionValide(ByVal nom As String) As Boolean
        If nom = "" Then
            MsgBox("Veuillez donner un nom à la collection.", MsgBoxStyle.Exclamation, "Nom de collection")
            Return False
        End If
        If Val(SequenceTableAdapter.CountCollec(nom)) > 0 Then
            MsgBox("La collection " & nom & " existe déjà." & vbCrLf & "Veuillez choisir un autre nom.", MsgBoxStyle.Exclamation, "Nom de collection")
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Les noms des collections de la base (la table Sequence est relue).
    ''' </summary>
    Function ListeDesCollections() As List(Of String)
        SequenceTableAdapter.Fill(MonnaieDBDataSet.Sequence)
        Return MonnaieDBDataSet.Sequence.Rows.Cast(Of DataRow)().Select(Function(r) r("COL_TYPE").ToString()).OrderBy(Function(n) n).ToList()
    End Function

    ''' <summary>
    ''' La collection devient la collection courante (réglage NCC) et sa liste est chargée ; une liste vide
    ''' reçoit sa première fiche, comme au lancement, une fois la fenêtre affichée.
    ''' </summary>
    Sub OuvrirCollection(ByVal nom As String)
        NOM_COLLEC_COURANTE = nom
        SaveSetting("DataHh", "ListItem", "NCC", NOM_COLLEC_COURANTE)
        SequenceTableAdapter.Fill(MonnaieDBDataSet.Sequence)
        MonnaieTableAdapter.FillByCOLLECTYPE(MonnaieDBDataSet.Monnaie, NOM_COLLEC_COURANTE)
        If Me.Visible And MonnaieDataGridView.RowCount = 0 Then
            NouvelEnregistrement()
            SaveEnregistrement()
        End If
        TextBoxCollecCourante.Text = NOM_COLLEC_COURANTE
        maj_total()
    End Sub

    '************************************************************
    ' La base de données : rechargement, dossier, réinitialisation, compactage, sauvegardes
    '************************************************************

    ''' <summary>
    ''' Recharge toutes les tables depuis la base du dossier CHEMIN_BASE (après un changement de fichier ou de dossier).
    ''' </summary>
    Sub RechargerLaBase()
        Try
            CNXSTRING = "Provider=Microsoft.ACE.OLEDB." & VERSION_OLE & ".0;Data Source=" & CHEMIN_BASE & "\DataPiecesNV.mdb"
            For Each adaptateur As MonnaieDBDataSetTableAdapters.AdaptateurTable In {MonnaieTableAdapter, PaysTableAdapter, CategorieTableAdapter, CouleurTableAdapter, EtatTableAdapter, MatièreTableAdapter, DevisesTableAdapter, SequenceTableAdapter, SerieTableAdapter}
                adaptateur.Connection.ConnectionString = CNXSTRING
            Next
            ' Comme au lancement : une collection courante absente de la base laisse la place à une autre,
            ' ou est créée quand la base n'en a aucune.
            If Val(SequenceTableAdapter.CountCollec(NOM_COLLEC_COURANTE)) = 0 Then
                If SequenceTableAdapter.CollecMax IsNot Nothing Then
                    NOM_COLLEC_COURANTE = SequenceTableAdapter.CollecMax.ToString
                Else
                    SequenceTableAdapter.CreerNewCollection(0, NOM_COLLEC_COURANTE, "")
                End If
            End If
            EtatTableAdapter.Fill(MonnaieDBDataSet.Etat)
            CategorieTableAdapter.Fill(MonnaieDBDataSet.Categorie)
            DevisesTableAdapter.Fill(MonnaieDBDataSet.Devises)
            MatièreTableAdapter.Fill(MonnaieDBDataSet.Matière)
            PaysTableAdapter.Fill(MonnaieDBDataSet.Pays)
            CouleurTableAdapter.Fill(MonnaieDBDataSet.Couleur)
            OuvrirCollection(NOM_COLLEC_COURANTE)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Erreur de fichiers")
            Secours.ShowDialog()
        End Try
    End Sub

    Private Sub DossierBaseDeDonnéesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DossierBaseDeDonnéesToolStripMenuItem.Click
        SaveEnregistrement()
        ChangerDeDossier()
    End Sub

    ''' <summary>
    ''' Le dossier de la base change (ChangerChemin) ; la base modèle y est copiée quand il n'en a pas, comme au
    ''' lancement, puis les tables sont rechargées. Rend Vrai quand la base du nouveau dossier est ouverte.
    ''' </summary>
    Function ChangerDeDossier() As Boolean
        Dim ancien As String = CHEMIN_BASE
        If ChangerChemin.ShowDialog() <> DialogResult.OK Then Return False
        Try
            If Not My.Computer.FileSystem.FileExists(CHEMIN_BASE & "\DataPiecesNV.mdb") Then
                My.Computer.FileSystem.CopyFile(My.Application.Info.DirectoryPath & "\DataPiecesNV.mdb", CHEMIN_BASE & "\DataPiecesNV.mdb", False)
            End If
        Catch ex As Exception
            MsgBox("Impossible de copier la base DataPiecesNV.mdb dans le dossier " & CHEMIN_BASE & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Dossier de la base de données")
            CHEMIN_BASE = ancien
            SaveSetting("DataHh", "ListItem", "CHB", CHEMIN_BASE)
            Return False
        End Try
        RechargerLaBase()
        Return True
    End Function

    Private Sub RéinitialiserLaBaseDeDonnéeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RéinitialiserLaBaseDeDonnéeToolStripMenuItem.Click
        ReinitialiserLaBase()
    End Sub

    ''' <summary>
    ''' Après confirmation, la base modèle installée avec le programme remplace la base (une copie de celle-ci
    ''' reste dans les sauvegardes), puis la fenêtre se recharge comme au lancement.
    ''' </summary>
    Function ReinitialiserLaBase() As Boolean
        If MsgBox("Toutes les collections et toutes les fiches de la base de données vont être effacées." & vbCrLf & "Voulez-vous réinitialiser la base de données ?", MsgBoxStyle.YesNo Or MsgBoxStyle.Exclamation, "Réinitialiser la base de données") <> MsgBoxResult.Yes Then Return False
        Try
            SauvegarderLaBase()
            My.Computer.FileSystem.CopyFile(My.Application.Info.DirectoryPath & "\DataPiecesNV.mdb", CHEMIN_BASE & "\DataPiecesNV.mdb", True)
        Catch ex As Exception
            MsgBox("Impossible de réinitialiser la base de données :" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Réinitialiser la base de données")
            Return False
        End Try
        RechargerLaBase()
        Return True
    End Function

    Private Sub CompacterLaBaseDeDonnéesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CompacterLaBaseDeDonnéesToolStripMenuItem.Click
        SaveEnregistrement()
        Compacter_la_Base(True, True)
    End Sub

    ''' <summary>
    ''' Compacte et répare la base par le moteur de base de données (JRO) dans un fichier temporaire qui la
    ''' remplace ; la base d'avant reste dans les sauvegardes. Le lancement l'appelle sans message et recharge
    ''' lui-même la collection ; le menu et l'avertissement demandent les messages et le rechargement des tables.
    ''' </summary>
    Sub Compacter_la_Base(ByVal AvecMessages As Boolean, ByVal RechargerLesTables As Boolean)
        Dim fournisseur As String = "Provider=Microsoft.ACE.OLEDB." & VERSION_OLE & ".0;Data Source="
        Dim base As String = CHEMIN_BASE & "\DataPiecesNV.mdb"
        Dim temporaire As String = CHEMIN_BASE & "\DataPiecesNV_compactage.mdb"
        Try
            If My.Computer.FileSystem.FileExists(temporaire) Then My.Computer.FileSystem.DeleteFile(temporaire)
            Dim moteur As Object = CreateObject("JRO.JetEngine")
            moteur.CompactDatabase(fournisseur & base, fournisseur & temporaire)
            SauvegarderLaBase()
            My.Computer.FileSystem.CopyFile(temporaire, base, True)
            My.Computer.FileSystem.DeleteFile(temporaire)
            DEJA_COMPACTEE = True
            SaveSetting("DataHh", "ListItem", "DATEMSGBASE", Now.ToString)
        Catch ex As Exception
            EnvoyerPHP_async("ERREUR_COMPACTAGE", ex.Message)
            If AvecMessages Then MsgBox("Le compactage de la base de données a échoué :" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Compacter la base de données")
            Exit Sub
        End Try
        If RechargerLesTables Then RechargerLaBase()
        If AvecMessages Then MsgBox("La base de données a été compactée et réparée (" & Format(FilesizeBdD() / 1024, "0") & " Ko).", MsgBoxStyle.Information, "Compacter la base de données")
    End Sub

    ''' <summary>
    ''' Copie datée de la base dans le dossier Collection Pieces\Sauvegardes, où la restauration va la chercher.
    ''' </summary>
    Sub SauvegarderLaBase()
        Dim dossier As String = DossierDesSauvegardes()
        If Not My.Computer.FileSystem.DirectoryExists(dossier) Then My.Computer.FileSystem.CreateDirectory(dossier)
        My.Computer.FileSystem.CopyFile(CHEMIN_BASE & "\DataPiecesNV.mdb", dossier & "\DataPiecesNV_" & Format(Now, "yyyy-MM-dd_HH-mm-ss") & ".mdb", True)
    End Sub

    Private Sub SQLQueryToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SQLQueryToolStripMenuItem.Click
        SaveEnregistrement()
        Try
            SauvegarderLaBase()
        Catch ex As Exception
            MsgBox("Impossible de sauvegarder la base de données :" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Sauvegarder la base de données")
            Exit Sub
        End Try
        MsgBox("La base de données a été sauvegardée dans le dossier :" & vbCrLf & DossierDesSauvegardes(), MsgBoxStyle.Information, "Sauvegarder la base de données")
    End Sub

    Function DossierDesSauvegardes() As String
        Return Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\Collection Pieces\Sauvegardes"
    End Function

    Private Sub RestaurerLaBaseDeDonnéeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RestaurerLaBaseDeDonnéeToolStripMenuItem.Click
        SaveEnregistrement()
        RestaurerUneSauvegarde()
    End Sub

    ''' <summary>
    ''' La copie de base choisie (dans les sauvegardes) remplace la base, puis les tables sont rechargées ;
    ''' un fichier qui n'est pas une base de la collection est refusé. Rend Vrai quand la base est restaurée.
    ''' </summary>
    Function RestaurerUneSauvegarde() As Boolean
        Dim fichier As String
        Using choix As New OpenFileDialog With {.Title = "Restaurer la base de données", .InitialDirectory = DossierDesSauvegardes(), .Filter = "Base de données (*.mdb)|*.mdb|Tous les fichiers (*.*)|*.*"}
            If choix.ShowDialog() <> DialogResult.OK Then Return False
            fichier = choix.FileName
        End Using
        Try
            Using cnx As New OleDb.OleDbConnection("Provider=Microsoft.ACE.OLEDB." & VERSION_OLE & ".0;Data Source=" & fichier)
                cnx.Open()
                For Each table As String In {"Monnaie", "Sequence"}
                    Dim cmd As New OleDb.OleDbCommand("SELECT COUNT(*) FROM " & table, cnx)
                    cmd.ExecuteScalar()
                Next
            End Using
        Catch ex As Exception
            MsgBox("Le fichier " & fichier & " n'est pas une base de données de la collection.", MsgBoxStyle.Exclamation, "Restaurer la base de données")
            Return False
        End Try
        Try
            SauvegarderLaBase()
            My.Computer.FileSystem.CopyFile(fichier, CHEMIN_BASE & "\DataPiecesNV.mdb", True)
        Catch ex As Exception
            MsgBox("Impossible de restaurer la base de données :" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Restaurer la base de données")
            Return False
        End Try
        RechargerLaBase()
        MsgBox("La base de données a été restaurée.", MsgBoxStyle.Information, "Restaurer la base de données")
        Return True
    End Function

End Class
