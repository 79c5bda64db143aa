Public Class Recap
    Inherits Form

End Class
