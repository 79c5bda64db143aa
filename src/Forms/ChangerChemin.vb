Public Class ChangerChemin
    Inherits Form

End Class
