Imports System.Data.OleDb

Imports Microsoft.Office.Interop

Imports System.Drawing.Imaging
Imports System.Runtime.Remoting.Messaging

Partial Public Class Accueil
    Inherits System.Windows.Forms.Form

    Friend WithEvents DevisesTableAdapter As Collec.MonnaieDBDataSetTableAdapters.DevisesTableAdapter
    Friend WithEvents MatièreTableAdapter As Collec.MonnaieDBDataSetTableAdapters.MatièreTableAdapter
    Friend WithEvents TextBoxParticularite As System.Windows.Forms.TextBox
    Friend WithEvents ComboBoxEtat As System.Windows.Forms.ComboBox
    Friend WithEvents ToolStripNbTotal As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripNbPossede As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripPrixTotal As ToolStripStatusLabel
    Public WithEvents MonnaieBindingSource As BindingSource

    'Pour preveni le rechargement intempestif
    Public RECHARGER_PAYS As Boolean
    Public RECHARGER_DEVISE As Boolean
    Public RECHARGER_MATIERE As Boolean
    Public SYMBOLE_DEVISE As String

    Public NOM_COLLEC_COURANTE As String

    Public CNXSTRING As String
    Public DEMARRAGE As Boolean
    ''' <summary>
    ''' Reset to False at the end of every SaveEnregistrement. While it is False and the grid is
    ''' sorted on a column other than Num, the image bindings are dropped for the save.
    ''' </summary>
    Public SAVE_IMAGE As Boolean
    ''' <summary>
    ''' True while the picture boxes are bound to Avers and Revers. SaveEnregistrement uses it to
    ''' know whether to add the bindings back.
    ''' </summary>
    Public LIAISON_IMAGE As Boolean

    'Activer une fausse coche à cocher a la ligne une fois sous peine de crash
    Public TEST_MAINTENANCE As Boolean

    ''' <summary>
    ''' Set to True by Controle_Integrite just before it closes the form after a repair.
    ''' </summary>
    Public RESTAURE_EXIT As Boolean

    Public LAB1, LAB2 As String

    '################################# FONCTION ###################################
    Sub maj_total()
        Dim total As Double
        Dim prix_total As Double

        Dim val_estime As String
        ' Stays "0" when no grid row could be read, so the status bar then shows 0 followed by the
        ' currency symbol.
        val_estime = "0"

        Dim valtot As String
        valtot = "0"

        Dim quantite As Integer
        Dim valeur As Double
        Dim prix As Double

        Dim nb_rangees As Integer = MonnaieDataGridView.RowCount

        Dim nb_possede As Double
        For i = 0 To nb_rangees - 1
            'Pour le cas de la derniere ligne optimisée
            Try
                ' A row whose cell holds Nothing, such as the blank last row, throws on ToString
                ' and is skipped by the empty Catch. Val reads the leading number and gives 0 for
                ' text that does not start with one. The quantity lands in an Integer, so a
                ' decimal quantity is rounded.
                quantite = Val(MonnaieDataGridView.Rows(i).Cells("NameQuantite").Value.ToString())
                valeur = Val(MonnaieDataGridView.Rows(i).Cells("ValeurEstime").Value.ToString())
                prix = Val(MonnaieDataGridView.Rows(i).Cells("PrixAchat").Value.ToString())
                ' Each row adds quantity times value. For example, 3 coins estimated at 12.5 add
                ' 37.5 to total and 3 to nb_possede.
                total = total + (quantite * valeur)
                prix_total = prix_total + (quantite * prix)
                nb_possede = quantite + nb_possede
                ' The spaces in the format are literal group separators, and Trim removes any left
                ' at either end. For example, 1234.5 gives 1 234.50, with the current culture's
                ' decimal separator.
                val_estime = Trim(total.ToString("### ### ##0.00 "))
                valtot = Trim(prix_total.ToString("### ### ##0.00 "))
            Catch ex As Exception

            End Try
        Next
        Try
            ToolStripTbTotalCollection.Text = (val_estime & " " & SYMBOLE_DEVISE)
            ToolStripPrixTotal.Text = (valtot & " " & SYMBOLE_DEVISE)
            ToolStripNbTotal.Text = (nb_rangees.ToString())
            ToolStripNbPossede.Text = (nb_possede.ToString)
        Catch ex As Exception

        End Try

        Dim NbTotalInBase As String
        Try
            NbTotalInBase = MonnaieTableAdapter.CountCollecType(NOM_COLLEC_COURANTE)
        Catch ex As Exception
            NbTotalInBase = "0"
        End Try

        ' NbTotalInBase is a String and is converted to a number for the comparison. When the grid
        ' shows fewer rows than the base holds for the current collection, the label offering to
        ' show everything appears. When the count query fails the value is "0" and the label stays
        ' hidden.
        If (nb_rangees < NbTotalInBase) Then
            LabelAfficherTout.Visible = True
        Else
            LabelAfficherTout.Visible = False
        End If
    End Sub

    '##############################################################################


    '################################# FONCTION SAUVEGARDE ###################################
    Sub SaveEnregistrement()
        'Mais en premiere approche ca marche
        Dim NumPosACoche As Integer
        If (TEST_MAINTENANCE = True) Then
            Try
                ' The Num cell text is converted to Integer. An empty or missing cell throws and
                ' gives -1, which the > 0 test below skips.
                NumPosACoche = MonnaieDataGridView.CurrentRow.Cells("Num").Value.ToString()
            Catch ex As Exception
                NumPosACoche = -1
            End Try
        End If
        If (TEST_MAINTENANCE = True) Then
            If (NumPosACoche > 0) Then
                Dim Resultat As Boolean
                'Controle de la presence d'un Num2 à TRUE
                Try
                    Resultat = LireFlagNum2EnBase(NOM_COLLEC_COURANTE, NumPosACoche)
                Catch ex As Exception
                    Resultat = False
                End Try
                ' Num2 is set to "1" in the grid only when the base does not already hold a true
                ' flag for this Seq and collection, and maintenance() returns True. A failed read
                ' counts as not set.
                If (Resultat = False) Then
                    If maintenance() Then MonnaieDataGridView.CurrentRow.Cells("Num2").Value = ("1")
                End If
            End If
        End If

        'Enregistrement en cascade pour les images

        Reparation_Images()


        '###############################################################################################
        ' Construction des combo en zone saisie avant de lancer la sauvegarde 
        '###############################################################################################

        Dim ModifOn_Devise As Boolean
        Dim ModifOn_Matiere As Boolean
        Dim ModifOn_Pays As Boolean
        Dim ModifOn_Epoque As Boolean
        Dim ModifOn_Etat As Boolean
        Dim ModifOn_Categorie As Boolean

        Dim VariableCourante As String

        ModifOn_Devise = False
        ModifOn_Matiere = False
        ModifOn_Pays = False
        ModifOn_Epoque = False
        ModifOn_Etat = False
        ModifOn_Categorie = False

        ' Assigning a space and then the empty text raises TextChanged twice. Handlers and
        ' bindings of an empty box therefore run before the save, even though its text ends as it
        ' started.
        If txtboxNbTirages.Text.Length = 0 Then
            Try
                txtboxNbTirages.Text = " "
                txtboxNbTirages.Text = ""
            Catch ex As Exception

            End Try
        End If

        If TextBoxParticularite.Text.Length = 0 Then
            Try
                TextBoxParticularite.Text = " "
                TextBoxParticularite.Text = ""
            Catch ex As Exception

            End Try
        End If

        If Valeur_facialeTextBox.Text.Length = 0 Then
            Try
                Valeur_facialeTextBox.Text = " "
                Valeur_facialeTextBox.Text = ""
            Catch ex As Exception

            End Try
        End If


        'Remasterisation des combo
        ' Par exemple quand je te trie pendant que tu saisies une zone
        If Not DevisesComboBox.Visible Then
            DevisesComboBox.Visible = True
            ModifOn_Devise = True
        End If
        VariableCourante = DevisesComboBox.Text
        ' Empty text adds nothing to the lookup table. When a new value was inserted, the list is
        ' refilled, which can replace the combo text, so the typed value is put back.
        If VariableCourante <> "" Then
            If MettreAjourTableDevise(VariableCourante) Then
                DevisesComboBox.Text = VariableCourante
            End If
        End If
        If ModifOn_Devise Then DevisesComboBox.Visible = False

        If Not MatièreComboBox.Visible Then
            MatièreComboBox.Visible = True
            ModifOn_Matiere = True
        End If
        VariableCourante = MatièreComboBox.Text
        If VariableCourante <> "" Then
            If MettreAjourTableMatiere(VariableCourante) Then
                MatièreComboBox.Text = VariableCourante
            End If
        End If
        If ModifOn_Matiere Then MatièreComboBox.Visible = False

        If Not PaysComboBox.Visible Then
            PaysComboBox.Visible = True
            ModifOn_Pays = True
        End If
        VariableCourante = PaysComboBox.Text
        If VariableCourante <> "" Then
            If MettreAjourTablePays(VariableCourante) Then
                PaysComboBox.Text = VariableCourante
            End If
        End If
        If ModifOn_Pays Then PaysComboBox.Visible = False

        If Not CouleurComboBox.Visible Then
            CouleurComboBox.Visible = True
            ModifOn_Epoque = True
        End If
        VariableCourante = CouleurComboBox.Text
        If VariableCourante <> "" Then
            If MettreAjourTableEpoque(VariableCourante) Then
                CouleurComboBox.Text = VariableCourante
            End If
        End If
        If ModifOn_Epoque Then CouleurComboBox.Visible = False

        If Not ComboBoxEtat.Visible Then
            ComboBoxEtat.Visible = True
            ModifOn_Etat = True
        End If
        VariableCourante = ComboBoxEtat.Text
        If VariableCourante <> "" Then
            If MettreAjourTableEtat(VariableCourante) Then
                ComboBoxEtat.Text = VariableCourante
            End If
        End If
        If ModifOn_Etat Then ComboBoxEtat.Visible = False

        If Not ComboBoxCategorie.Visible Then
            ComboBoxCategorie.Visible = True
            ModifOn_Categorie = True
        End If
        VariableCourante = ComboBoxCategorie.Text
        If VariableCourante <> "" Then
            If MettreAjourTableCategorie(VariableCourante) Then
                ComboBoxCategorie.Text = VariableCourante
            End If
        End If
        If ModifOn_Categorie Then ComboBoxCategorie.Visible = False
        '###############################################################################################


        ' j'ai l'impression que save_image change de position plusieurs fois
        ' Le DEMARRAGE est remis à false au premier passage et faux au deuxieme
        ' Cela peut provoquer un crash un jour ou l'autre

        ' 2 derniers tests si le test de saturation echoue on refera le test avant de sauvegarder
        ' Soit le programme est en demarrage, soit il y a deux lignes vides 
        ' en fin de classement il n'est pas normal d'avoir deux espaces à la fin 
        If Not DEMARRAGE Then
            'Si au moins une ligne a VIDE il y a un risque
            If MonnaieDataGridView.RowCount > 1 AndAlso MonnaieDataGridView.Rows(0).Cells("Num").Value.ToString() = "" Then
                ' Reached only outside start-up, with more than one grid row and an empty Num in
                ' the first row. When Controle_Integrite finds empty or duplicate rows it closes
                ' the form and ends the process, so this save goes no further in that case.
                If Not Controle_Integrite() Then
                    Exit Sub
                End If
            End If
        End If
        DEMARRAGE = False


        Dim RAS_Flag_SAVE_IMAGE As Boolean

        Try
            ' With no sorted column, SortedColumn is Nothing. The exception is then treated as
            ' sorted by Num, so the image bindings are left in place.
            RAS_Flag_SAVE_IMAGE = (MonnaieDataGridView.SortedColumn.Name = "Num")
        Catch
            RAS_Flag_SAVE_IMAGE = True
        End Try

        'Petit problème si une seule image est sauvegardée
        'Desactivation de l'espionnage de la zone d'edition
        If Not SAVE_IMAGE And Not RAS_Flag_SAVE_IMAGE Then
            ' Bindings are cleared only when no image is being saved and the grid is sorted on
            ' another column. LIAISON_IMAGE records this so the bindings are added back after the
            ' save.
            AversPictureBox.DataBindings.Clear()
            ReversPictureBox.DataBindings.Clear()
            LIAISON_IMAGE = False
        End If

        '#################################### SAVE DES DONNEES EN BASE ####################################
        Try
            ' Validate and EndEdit push pending edits into the DataSet before Update writes it.
            ' maj_total runs after the write, so the totals match the saved rows. A failure in
            ' this block is shown in a message; both sequence attempts are ignored. The save still
            ' goes on to rebind the images, and unsaved edits stay for the next save.
            Me.Validate()
            MonnaieBindingSource.EndEdit()
            MonnaieTableAdapter.Update(MonnaieDBDataSet.Monnaie)
            maj_total()

            Dim DernierSeq As Integer
            'Sauvegarde des données entrées en base pour aversion 8
            DernierSeq = CInt(MonnaieTableAdapter.ScalarQuery(NOM_COLLEC_COURANTE))
            Try
                ' Tried a second time on failure. If that also fails, the sequence is left as it
                ' was.
                SequenceTableAdapter.MettreAJourSequence(DernierSeq, NOM_COLLEC_COURANTE)
            Catch ex As Exception
                Try
                    SequenceTableAdapter.MettreAJourSequence(DernierSeq, NOM_COLLEC_COURANTE)
                Catch ex2 As Exception

                End Try
            End Try

        Catch ex As Exception
            MsgBox("Les modifications n'ont pas pu être enregistrées :" & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, "Enregistrer")
        End Try

        '#############################################################################################


        If Not LIAISON_IMAGE Then
            ' Avers and Revers are bound to the same BindingSource as the grid, so the pictures
            ' follow the current record again.
            AversPictureBox.DataBindings.Add(New Binding("Image", MonnaieBindingSource, "Avers", True))
            ReversPictureBox.DataBindings.Add(New Binding("Image", MonnaieBindingSource, "Revers", True))
            LIAISON_IMAGE = True
        End If

        ' Reset on every save, including one whose write failed.
        SAVE_IMAGE = False
    End Sub

    Public Function Controle_Integrite() As Boolean
        Dim Integrite As Boolean
        'Mais il faut tester s'il y a un ligne vide
        Dim Lignes_Vides As Boolean
        Dim Doublons_Presents As Boolean

        Integrite = True
        Lignes_Vides = False
        Doublons_Presents = False

        Lignes_Vides = Presence_Lignes_Vides()
        Doublons_Presents = Presence_Doublons()
        If Lignes_Vides Or Doublons_Presents Then
            ' Reports which checks failed and the grid row count, before any repair is made.
            EnvoyerPHP_async("PB_INTEGRITE_REDEMARRAGE", "LigneVides:" & CStr(Lignes_Vides) & "|Doublons: " & CStr(Doublons_Presents) & "|Nb_fiches_grille:" & CStr(MonnaieDataGridView.RowCount))
            Integrite = False
            Dim NbFiches As Integer = 0
            If (Doublons_Presents) Then
                'Si l'appel est saturé
                Try
                    ' The count is tried twice. A second failure is not caught and leaves this
                    ' function with the exception before any repair is done.
                    NbFiches = MonnaieTableAdapter.CountDeMonnaie()
                Catch ex As Exception
                    NbFiches = MonnaieTableAdapter.CountDeMonnaie()
                End Try
            End If
            MsgBox("Le logiciel a rencontré une erreur, et va réparer automatiquement les données", MsgBoxStyle.Critical, "Redemarrage nécessaire")
            'Les Lignes vides sont philosophiquement dès doublons
            ' Si je repère des doublons c'est parce que je ne les ai pas lu en cascade et donc il devrait avoir un Num2 à false donc je dois apparaitre en couleur dans le data grid choix couleur cyan

            'Ok on executeque s'il y a des lignes vides
            'Et si ca bug c'est grave donc il vaut mieux que le programme s'auto-repare
            If Lignes_Vides Then
                ' Empty rows are removed before duplicates. DoEvents lets the form repaint between
                ' the two steps.
                Suppression_Lignes_vides()
                Application.DoEvents()
            End If

            If (Doublons_Presents) Then
                ' The progress window appears only when the count is above 600. NbFiches is read
                ' only when duplicates were found.
                If (NbFiches > 600) Then
                    LAB1 = "Réparation en cours"
                    LAB2 = "Veuillez patienter pendant que le système répare la base"
                    ReparationEnCours.Show()
                    Application.DoEvents()
                End If
                Suppression_Doublons()
                If (ReparationEnCours.Visible) Then ReparationEnCours.Close()
            End If
            MsgBox("La base de données a été réparée avec succès" & vbNewLine & "La prise en compte nécessite de fermer le logiciel", MsgBoxStyle.Information, "Redemarrage nécessaire")
            ' Set before Close, so it is already true while the form closes. End then stops the
            ' process, so neither Return statement below runs after a repair.
            RESTAURE_EXIT = True
            Me.Close()
            End
            Return Integrite 'False
        End If
        ' Reached only when both checks found nothing.
        EnvoyerPHP_async("FAUSSE_ALERTE_PB_INTEGRITE", CStr(MonnaieDataGridView.RowCount))
        Return Integrite 'True
    End Function

    Public Function Presence_Lignes_Vides() As Boolean

        Dim ResultatOk As Boolean

        Dim CnxTemp As OleDbConnection = New OleDbConnection
        CnxTemp.ConnectionString = CNXSTRING
        Dim Cmd As OleDbCommand = New OleDbCommand
        Try
            ' The open is retried once. A second failure is not caught and goes up to the caller.
            CnxTemp.Open()
        Catch ex As Exception
            CnxTemp.Open()
        End Try
        Cmd.Connection = CnxTemp
        Cmd.CommandType = CommandType.Text
        Cmd.CommandText = "SELECT Count(*) FROM Monnaie WHERE Seq IS NULL"

        Try
            ' Execute query.
            Dim UneLigneVideAuMoinsPresente As Integer = Convert.ToInt32(Cmd.ExecuteScalar())
            Cmd.Dispose()
            ' A failed query leaves ResultatOk False, so an error reads the same as no empty rows.
            If (UneLigneVideAuMoinsPresente > 0) Then
                ResultatOk = True
            End If
        Catch ex As Exception ' just in case...
        End Try

        CnxTemp.Close()

        Presence_Lignes_Vides = ResultatOk

    End Function

    Public Function Presence_Doublons() As Boolean

        Dim ResultatOk As Boolean

        Dim CnxTemp As OleDbConnection = New OleDbConnection
        CnxTemp.ConnectionString = CNXSTRING
        Dim Cmd As OleDbCommand = New OleDbCommand
        Try
            ' The open is retried once. A second failure is not caught and goes up to the caller.
            CnxTemp.Open()
        Catch ex As Exception
            CnxTemp.Open()
        End Try
        Cmd.Connection = CnxTemp
        Cmd.CommandType = CommandType.Text
        ' COUNT(Seq) skips NULLs, so rows with no Seq never form a duplicate group here; those are
        ' the empty rows counted by Presence_Lignes_Vides. Rows whose COL_TYPE is NULL are left
        ' out altogether.
        Cmd.CommandText = "select count(Seq), Seq,COL_TYPE  FROM Monnaie WHERE COL_TYPE is not null GROUP BY Seq,COL_TYPE HAVING COUNT (Seq)>1;"

        Try
            ' Execute query.
            Dim DES_DOUBLONS_PRESENTS As Integer = Convert.ToInt32(Cmd.ExecuteScalar())
            Cmd.Dispose()
            If (DES_DOUBLONS_PRESENTS > 0) Then
                ResultatOk = True
            End If
        Catch ex As Exception ' just in case...
        End Try

        CnxTemp.Close()

        Presence_Doublons = ResultatOk

    End Function

    Private Function LireFlagNum2EnBase(ByVal CollecCourante As String, ByVal CurentSeq As Integer) As Boolean

        ' Default result, returned when no row matches, when the cast fails or on any error,
        ' including a connection that fails to open twice.
        LireFlagNum2EnBase = False

        'Initialiser des structures et des variables DB
        Try
            Dim cnx As OleDbConnection = New OleDbConnection()
            Dim cmd As OleDbCommand = New OleDbCommand()
            Dim da As OleDbDataAdapter = New OleDbDataAdapter()
            Dim ds As DataSet = New DataSet()

            Dim dt As DataTable = New DataTable("Monnaie")

            ds.Tables.Clear()
            ds.Tables.Add(dt)

            cnx = New OleDbConnection(CNXSTRING)
            Try
                cnx.Open()
            Catch ex As Exception
                cnx.Open()
            End Try

            cmd.Connection = cnx
            ' OLE DB binds ? placeholders by position, not by name, so the two AddWithValue calls
            ' must stay in this order: Seq first, then the collection type.
            cmd.CommandText = "SELECT Num2 FROM Monnaie where Seq = ? AND COL_TYPE like ?;"
            cmd.Parameters.AddWithValue("@Seq", CurentSeq)
            cmd.Parameters.AddWithValue("@ColType", If(CollecCourante, ""))
            Dim reader As OleDbDataReader = cmd.ExecuteReader()

            If reader.HasRows Then
                If reader.Read() Then
                    Try
                        ' Only the first matching row is read. A NULL Num2 makes CBool throw, and
                        ' that counts as False, the same as no row.
                        LireFlagNum2EnBase = CBool(reader.Item(0))
                    Catch ex As Exception
                        LireFlagNum2EnBase = False
                    End Try
                End If
            End If
            reader.Dispose()
            reader.Close()
            cnx.Close()
        Catch ex As Exception

        End Try

        Exit Function

    End Function

    Private Function EcrireFlagNum2EnBase(ByVal CollecCourante As String, ByVal CurentSeq As Integer) As Boolean
        Dim cnx As OleDbConnection = New OleDbConnection()
        Dim cmd As OleDbCommand = New OleDbCommand()
        Dim da As OleDbDataAdapter = New OleDbDataAdapter()
        Dim ds As DataSet = New DataSet()
        Dim dt As DataTable = New DataTable("Monnaie")

        ds.Tables.Clear()
        ds.Tables.Add(dt)

        cnx = New OleDbConnection(CNXSTRING)
        Try
            cnx.Open()
        Catch ex As Exception
            cnx.Open()
        End Try

        cmd.Connection = cnx

        cmd.CommandText = "UPDATE Monnaie Set Num2=1 where Seq = ? AND COL_TYPE like ?;"
        ' Positional binding again: Seq must be added before the collection type, to match the
        ' order of the ? marks.
        cmd.Parameters.AddWithValue("@Seq", CurentSeq)
        cmd.Parameters.AddWithValue("@ColType", If(CollecCourante, ""))

        cmd.ExecuteNonQuery()

        cmd.UpdatedRowSource = UpdateRowSource.Both
        cnx.Close()
        'Controle approximatif a l'ecriture
        Return False
    End Function


    'Mise à jour de la table Devise quand j'ajoute une devise non répertoriée
    Public Function MettreAjourTableDevise(valeur As String) As Boolean

        ' Returns True only when the value was missing from Devises, was inserted and the list was
        ' refilled. Returns False when the value already exists or the insert fails, and the
        ' default False when anything else throws. The match uses LIKE, so wildcard characters in
        ' the text widen it. A Nothing value is treated as an empty string.
        Dim cnx As OleDbConnection = New OleDbConnection()
        Try


            Dim cmd As OleDbCommand = New OleDbCommand()
            Dim da As OleDbDataAdapter = New OleDbDataAdapter()
            Dim ds As DataSet = New DataSet()


            Dim reader As OleDbDataReader

            Dim dt As DataTable = New DataTable("Devises")

            valeur = If(valeur, "")

            ds.Tables.Clear()
            ds.Tables.Add(dt)

            Dim monCNX As String
            monCNX = CNXSTRING


            cnx = New OleDbConnection(monCNX)

            Try
                cnx.Open()
            Catch ex As Exception
                cnx.Open()
            End Try

            cmd.Connection = cnx
            cmd.CommandText = "SELECT * FROM Devises where Devises like ?;"
            cmd.Parameters.AddWithValue("@Devises", valeur)

            reader = cmd.ExecuteReader()

            ' The first connection is closed while the reader is still open. The insert goes
            ' through a new connection because the first one was held by the reader.
            If reader.HasRows = False Then

                '#### Note il faut avoir fermé le reader ####
                cnx.Close()
                '#### Note il faut que cnx soit ré-initialiser ####
                cnx = New OleDbConnection(monCNX)

                Try
                    cnx.Open()
                Catch ex As Exception
                    cnx.Open()
                End Try

                'Creer une instruction SQL (commande) avec les valeurs saisies
                cmd.Connection = cnx
                cmd.CommandText = "INSERT INTO Devises (Devises) VALUES (?)"
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@Devises", valeur)

                'Executer l'instruction SQL
                Try
                    ' UpdateCommand only holds the INSERT. ExecuteNonQuery runs it directly, and
                    ' the adapter performs no update of its own.
                    da.UpdateCommand = cmd
                    da.UpdateCommand.ExecuteNonQuery()
                Catch ex As Exception
                    ' Si la table n'existe pas lorsqu'on DRAG Drop
                    '#### Note il faut avoir fermé le reader ####
                    reader.Close()
                    '#### Note il faut avoir fermer le canal de communication ####
                    '#### Note il faut que cnx soit ré-initialiser ####
                    cnx.Close()
                    Return False
                End Try


                '#### Note il faut avoir fermé le reader ####
                reader.Close()
                '#### Note il faut avoir fermer le canal de communication ####
                cnx.Close()
                ' Cleared before the lookup list is refilled from the base, so the combo list then
                ' holds the new value.
                RECHARGER_DEVISE = False
                Try
                    'Et il faut absolument refermer cette table de dialogue
                    DevisesTableAdapter.Fill(MonnaieDBDataSet.Devises)
                    DevisesTableAdapter.Dispose()
                Catch ex As Exception
                    ' Si la table n'existe pas lorsqu'on DRAG Drop
                End Try

                Return True


            Else

                reader.Close()
                '#### Note il faut avoir fermer le canal de communication ####
                cnx.Close()
                Return False

            End If
        Catch ex2 As Exception
            cnx.Close()
        End Try

    End Function

    'Mise à jour de la table Matière quand j'ajoute une matière non répertoriée.
    Public Function MettreAjourTableMatiere(valeur As String) As Boolean

        ' Same steps and return values as MettreAjourTableDevise, applied to Matière.
        Dim cnx As OleDbConnection = New OleDbConnection()
        Try
            Dim cmd As OleDbCommand = New OleDbCommand()
            Dim da As OleDbDataAdapter = New OleDbDataAdapter()
            Dim ds As DataSet = New DataSet()


            Dim reader As OleDbDataReader

            Dim dt As DataTable = New DataTable("Matière")

            valeur = If(valeur, "")

            ds.Tables.Clear()
            ds.Tables.Add(dt)

            Dim monCNX As String
            monCNX = CNXSTRING
            cnx = New OleDbConnection(monCNX)

            Try
                cnx.Open()
            Catch ex As Exception
                cnx.Open()
            End Try

            cmd.Connection = cnx
            cmd.CommandText = "SELECT * FROM Matière where Matière like ?;"
            cmd.Parameters.AddWithValue("@Matiere", valeur)

            reader = cmd.ExecuteReader()

            If reader.HasRows = False Then

                '#### Note il faut avoir fermé le reader ####
                cnx.Close()
                '#### Note il faut que cnx soit ré-initialiser ####
                cnx = New OleDbConnection(monCNX)

                Try
                    cnx.Open()
                Catch ex As Exception
                    cnx.Open()
                End Try

                'Creer une instruction SQL (commande) avec les valeurs saisies
                cmd.Connection = cnx
                cmd.CommandText = "INSERT INTO Matière (Matière) VALUES (?)"
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@Matiere", valeur)

                'Executer l'instruction SQL
                Try
                    da.UpdateCommand = cmd
                    da.UpdateCommand.ExecuteNonQuery()
                Catch ex As Exception
                    ' Si la table n'existe pas lorsqu'on DRAG Drop
                    '#### Note il faut avoir fermé le reader ####
                    reader.Close()
                    '#### Note il faut avoir fermer le canal de communication ####
                    '#### Note il faut que cnx soit ré-initialiser ####
                    cnx.Close()
                    Return False
                End Try


                '#### Note il faut avoir fermé le reader ####
                reader.Close()
                '#### Note il faut avoir fermer le canal de communication ####
                cnx.Close()
                RECHARGER_MATIERE = False
                Try
                    'Et il faut absolument refermer cette table de dialogue
                    MatièreTableAdapter.Fill(MonnaieDBDataSet.Matière)
                    MatièreTableAdapter.Dispose()
                Catch ex As Exception
                    ' Si la table n'existe pas lorsqu'on DRAG Drop
                End Try

                Return True


            Else

                reader.Close()
                '#### Note il faut avoir fermer le canal de communication ####
                cnx.Close()
                Return False

            End If
        Catch ex2 As Exception
            cnx.Close()
        End Try


    End Function

    'Mise à jour de la table Pays quand j'ajoute un pays non répertoriée
    Public Function MettreAjourTablePays(valeur As String) As Boolean


        ' Same steps and return values as MettreAjourTableDevise, applied to Pays.
        Dim cnx As OleDbConnection = New OleDbConnection()
        Try
            Dim cmd As OleDbCommand = New OleDbCommand()
            Dim da As OleDbDataAdapter = New OleDbDataAdapter()
            Dim ds As DataSet = New DataSet()


            Dim reader As OleDbDataReader

            Dim dt As DataTable = New DataTable("Pays")

            valeur = If(valeur, "")

            ds.Tables.Clear()
            ds.Tables.Add(dt)

            Dim monCNX As String
            monCNX = CNXSTRING


            cnx = New OleDbConnection(monCNX)

            Try
                cnx.Open()
            Catch ex As Exception
                cnx.Open()
            End Try

            cmd.Connection = cnx
            cmd.CommandText = "SELECT * FROM Pays where Pays like ?;"
            cmd.Parameters.AddWithValue("@Pays", valeur)

            reader = cmd.ExecuteReader()

            If reader.HasRows = False Then

                '#### Note il faut avoir fermé le reader ####
                cnx.Close()
                '#### Note il faut que cnx soit ré-initialiser ####
                cnx = New OleDbConnection(monCNX)

                Try
                    cnx.Open()
                Catch ex As Exception
                    cnx.Open()
                End Try

                'Creer une instruction SQL (commande) avec les valeurs saisies
                cmd.Connection = cnx
                cmd.CommandText = "INSERT INTO Pays (Pays) VALUES (?)"
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@Pays", valeur)

                'Executer l'instruction SQL
                Try
                    da.UpdateCommand = cmd
                    da.UpdateCommand.ExecuteNonQuery()
                Catch ex As Exception
                    ' Si la table n'existe pas lorsqu'on DRAG Drop
                    '#### Note il faut avoir fermé le reader ####
                    reader.Close()
                    '#### Note il faut avoir fermer le canal de communication ####
                    '#### Note il faut que cnx soit ré-initialiser ####
                    cnx.Close()
                    Return False
                End Try


                '#### Note il faut avoir fermé le reader ####
                reader.Close()
                '#### Note il faut avoir fermer le canal de communication ####
                cnx.Close()
                RECHARGER_PAYS = False
                Try
                    'Et il faut absolument refermer cette table de dialogue
                    PaysTableAdapter.Fill(MonnaieDBDataSet.Pays)
                    PaysTableAdapter.Dispose()
                Catch ex As Exception
                    ' Si la table n'existe pas lorsqu'on DRAG Drop
                End Try

                Return True


            Else

                reader.Close()
                '#### Note il faut avoir fermer le canal de communication ####
                cnx.Close()
                Return False

            End If
        Catch ex2 As Exception
            cnx.Close()
        End Try

    End Function
    '###########################################################################


End Class
