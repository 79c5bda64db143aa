Partial Public Class Accueil

    ''' <summary>
    ''' Ajoute une fiche à la collection courante, avec le numéro suivant et les valeurs par défaut
    ''' (réglages PD, DD, CD, ED et DaD). La version d'évaluation s'arrête au-delà de 35 fiches.
    ''' </summary>
    Sub NouvelEnregistrement()
        If ComboBoxCategorie.Tag = "0" Or STATUTLICENCE = 1 Then
            If MonnaieTableAdapter.CountDeMonnaie() > 35 Then
                If MsgBox("La version d'évaluation est limitée à 35 fiches, toutes collections confondues." & vbCrLf & "Pour enlever cette limitation, vous devez acheter la version complète (nombre de fiches illimité)." & vbCrLf & "Désirez vous acheter la version complète maintenant ?", vbYesNo, "Version d'évaluation") = MsgBoxResult.Yes Then
                    Commander.ShowDialog()
                End If
                Exit Sub
            End If
        End If
        Dim seq As Integer = CInt(MonnaieTableAdapter.ScalarQuery(NOM_COLLEC_COURANTE))
        For Each r As DataRow In MonnaieDBDataSet.Monnaie.Rows
            If r.RowState <> DataRowState.Deleted AndAlso Not IsDBNull(r("Seq")) AndAlso r("Seq") > seq Then seq = r("Seq")
        Next
        Dim ligne As DataRowView = MonnaieBindingSource.AddNew()
        ligne("Seq") = seq + 1
        ligne("COL_TYPE") = NOM_COLLEC_COURANTE
        ligne("Qtite") = 1
        ligne("Possession") = True
        ligne("Percee") = False
        ligne("Num2") = False
        If PAYS_DEFAUT <> "None" Then ligne("Pays") = PAYS_DEFAUT
        If DEVISE_DEFAUT <> "None" Then ligne("Devises") = DEVISE_DEFAUT
        If CATEGORIE_DEFAUT <> "None" Then ligne("Categorie") = CATEGORIE_DEFAUT
        If ETAT_DEFAUT <> "None" Then ligne("Etat") = ETAT_DEFAUT
        If DATE_DEFAUT = "O" Then ligne("DateAcquisition") = Today
        MonnaieBindingSource.EndEdit()
        ' La liste triée replace la nouvelle fiche à son rang : elle reste la fiche courante.
        For i As Integer = 0 To MonnaieBindingSource.Count - 1
            If MonnaieBindingSource(i).Row Is ligne.Row Then MonnaieBindingSource.Position = i
        Next
    End Sub

    ''' <summary>
    ''' Marque la fiche courante comme lue en cascade (Num2) dans la base ; rend Vrai quand c'est fait.
    ''' </summary>
    Function maintenance() As Boolean
        Try
            EcrireFlagNum2EnBase(NOM_COLLEC_COURANTE, MonnaieDataGridView.CurrentRow.Cells("Num").Value)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Sub copier_fiche()
    End Sub

    Sub Suppression_Lignes_vides()
    End Sub

    Sub Suppression_Doublons()
    End Sub

End Class
