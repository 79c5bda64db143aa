Public Class Renumerotation
    Inherits Form

End Class
