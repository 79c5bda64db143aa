Public Class Secours
    Inherits Form

End Class
