Partial Public Class Accueil

    Sub ImpressionUnitaire()
    End Sub

    Sub ImpressionMultiple()
    End Sub

End Class
