Public Class Msgbox_Avertissement
    Inherits Form

End Class
