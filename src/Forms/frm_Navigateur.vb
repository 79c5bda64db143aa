''' <summary>
''' Holds the public field ADRESSE_A_LANCER and one FrmImport window, created along with the form.
''' </summary>
Public Class frm_Navigateur
    Inherits Form

    Public ADRESSE_A_LANCER As String
    Public FrmIMPORT As New FrmImport()

End Class
