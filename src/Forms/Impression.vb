Public Class Impression
    Inherits Form

End Class
