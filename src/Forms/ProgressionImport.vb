Public Class ProgressionImport
    Inherits Form

    Friend ProgressBar1 As New ProgressBar()
    Friend Lb As New Label()
    Friend LabelPourcent As New Label()

End Class
