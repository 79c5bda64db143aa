''' <summary>
''' Petite fenêtre d'avancement de l'import d'un tableur : la barre, le nombre de lignes importées et le pourcentage.
''' </summary>
Public Class ProgressionImport
    Inherits Form

    Friend ProgressBar1 As New ProgressBar() With {.Location = New Point(12, 40), .Size = New Size(356, 22)}
    Friend Lb As New Label() With {.Location = New Point(12, 12), .Size = New Size(356, 20)}
    Friend LabelPourcent As New Label() With {.Location = New Point(12, 68), .Size = New Size(356, 20), .TextAlign = ContentAlignment.MiddleCenter}

    Public Sub New()
        Text = "Importation en cours"
        FormBorderStyle = FormBorderStyle.FixedToolWindow
        StartPosition = FormStartPosition.CenterScreen
        ControlBox = False
        ShowInTaskbar = False
        TopMost = True
        ClientSize = New Size(380, 96)
        Controls.AddRange({Lb, ProgressBar1, LabelPourcent})
    End Sub

End Class
