Public Class CopierVersAutreBiblio
    Inherits Form

End Class
