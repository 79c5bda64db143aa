Public Class ReparationEnCours
    Inherits Form

End Class
