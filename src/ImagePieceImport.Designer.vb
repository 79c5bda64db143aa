<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ImagePieceImport
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des Membres.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.PictureBoxPiece = New System.Windows.Forms.PictureBox()
        Me.LabelFermer = New System.Windows.Forms.Label()
        Me.LabelAversRevers = New System.Windows.Forms.Label()
        CType(Me.PictureBoxPiece, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureBoxPiece
        '
        Me.PictureBoxPiece.BackColor = System.Drawing.Color.Transparent
        Me.PictureBoxPiece.Cursor = System.Windows.Forms.Cursors.Default
        Me.PictureBoxPiece.Location = New System.Drawing.Point(16, 3)
        Me.PictureBoxPiece.Name = "PictureBoxPiece"
        Me.PictureBoxPiece.Size = New System.Drawing.Size(130, 130)
        Me.PictureBoxPiece.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBoxPiece.TabIndex = 47
        Me.PictureBoxPiece.TabStop = False
        '
        'LabelFermer
        '
        Me.LabelFermer.AutoSize = True
        Me.LabelFermer.BackColor = System.Drawing.Color.Transparent
        Me.LabelFermer.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LabelFermer.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelFermer.ForeColor = System.Drawing.Color.MediumBlue
        Me.LabelFermer.Location = New System.Drawing.Point(14, 181)
        Me.LabelFermer.Name = "LabelFermer"
        Me.LabelFermer.Size = New System.Drawing.Size(53, 16)
        Me.LabelFermer.TabIndex = 48
        Me.LabelFermer.Text = "Fermer"
        '
        'LabelAversRevers
        '
        Me.LabelAversRevers.AutoSize = True
        Me.LabelAversRevers.BackColor = System.Drawing.Color.Transparent
        Me.LabelAversRevers.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LabelAversRevers.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelAversRevers.ForeColor = System.Drawing.Color.MediumBlue
        Me.LabelAversRevers.Location = New System.Drawing.Point(112, 181)
        Me.LabelAversRevers.Name = "LabelAversRevers"
        Me.LabelAversRevers.Size = New System.Drawing.Size(75, 16)
        Me.LabelAversRevers.TabIndex = 49
        Me.LabelAversRevers.Text = "Revers >>"
        '
        'ImagePieceImport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(211, 225)
        Me.Controls.Add(Me.LabelAversRevers)
        Me.Controls.Add(Me.LabelFermer)
        Me.Controls.Add(Me.PictureBoxPiece)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ImagePieceImport"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "ImagePiece"
        CType(Me.PictureBoxPiece, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents PictureBoxPiece As PictureBox
    Friend WithEvents LabelFermer As Label
    Friend WithEvents LabelAversRevers As Label
End Class
