Public Class RenumFiche
    Inherits Form

End Class
