Partial Public Class Accueil

    Sub AfficherTout(ByVal b As Boolean)
    End Sub

End Class
