Imports System.IO

Partial Public Class Accueil

    ''' <summary>
    ''' Avant l'enregistrement, une face sans image reprend l'image de son fichier (Perso5, Perso6) quand il existe.
    ''' </summary>
    Sub Reparation_Images()
        For Each face As Tuple(Of PictureBox, TextBox) In {Tuple.Create(AversPictureBox, TextBoxCheminAvers), Tuple.Create(ReversPictureBox, TextBoxCheminRevers)}
            Try
                If face.Item1.Image Is Nothing AndAlso Trim(face.Item2.Text) <> "" AndAlso File.Exists(face.Item2.Text) Then
                    face.Item1.Image = Image.FromStream(New MemoryStream(File.ReadAllBytes(face.Item2.Text)))
                    SAVE_IMAGE = True
                End If
            Catch ex As Exception
            End Try
        Next
    End Sub

End Class
