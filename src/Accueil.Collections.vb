Partial Public Class Accueil

    Sub Compacter_la_Base(ByVal a As Boolean, ByVal b As Boolean)
    End Sub

End Class
