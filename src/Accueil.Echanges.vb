Partial Public Class Accueil

End Class
