Public Class RenommerCollection
    Inherits Form

End Class
