Public Class Commander
    Inherits Form

End Class
