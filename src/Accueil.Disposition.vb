Partial Public Class Accueil

    ' Près du bord droit (ou du bas) d'un champ, un appui le redimensionne au lieu de le déplacer.
    Function IsNearRightEdge(ByVal sender As Object, ByVal x As Integer) As Boolean
        Return x >= CType(sender, Control).Width - 6
    End Function

    Function IsNearLebas(ByVal sender As Object, ByVal y As Integer) As Boolean
        Return y >= CType(sender, Control).Height - 6
    End Function

    ''' <summary>
    ''' Remet chaque champ à la place et à la taille enregistrées sous "RalroNia" après un déplacement.
    ''' </summary>
    Sub PositionnerControles()
        For Each c As Control In ControlesDe(Me)
            If c.Name = "" Then Continue For
            For Each cote As String In New String() {"left", "top", "width", "height"}
                Dim v As String = GetSetting("RalroNia", c.Name, cote, "")
                If v = "" Then Continue For
                EXIST_DEPLACEMENTS = True
                Select Case cote
                    Case "left" : c.Left = Val(v)
                    Case "top" : c.Top = Val(v)
                    Case "width" : c.Width = Val(v)
                    Case "height" : c.Height = Val(v)
                End Select
            Next
        Next
    End Sub

    ''' <summary>
    ''' Efface les places enregistrées : les champs gardent celles du concepteur.
    ''' </summary>
    Sub ReinitialiserPositionsControles()
        Try
            DeleteSetting("RalroNia")
        Catch ex As Exception
            ' Aucune place enregistrée.
        End Try
        EXIST_DEPLACEMENTS = False
    End Sub

    Private Iterator Function ControlesDe(ByVal parent As Control) As IEnumerable(Of Control)
        For Each c As Control In parent.Controls
            Yield c
            For Each enfant As Control In ControlesDe(c)
                Yield enfant
            Next
        Next
    End Function

End Class
