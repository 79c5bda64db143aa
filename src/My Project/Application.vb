Namespace My

    ' Le démarrage : Accueil est la fenêtre principale, et ses champs d'affichage sont lus avant son Load.
    Partial Friend Class MyApplication

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.Collec.Accueil
            Global.Collec.Accueil.init_accueil_load()
        End Sub

    End Class

End Namespace
