Imports Collec

''' <summary>
''' In Personnaliser mode, dragging moves or resizes fields. The new places survive a restart until
''' the user returns to the original layout or the screen changes.
''' </summary>
Public Class DispositionTests

    ' Appui, glissement de (dx, dy) puis relâchement du bouton gauche sur le champ, comme à la souris.
    Private Sub Glisser(ByVal c As Control, ByVal x As Integer, ByVal y As Integer, ByVal dx As Integer, ByVal dy As Integer)
        ' Each step names a protected Control method and the share of the move it applies.
        ' OnMouseDown fires at (x, y), then OnMouseMove and OnMouseUp fire at (x+dx, y+dy). For
        ' example, Glisser(c, 5, 5, 20, 10) presses at (5, 5) and moves and releases at (25, 15).
        For Each pas As Object() In {New Object() {"OnMouseDown", 0}, New Object() {"OnMouseMove", 1}, New Object() {"OnMouseUp", 1}}
            GetType(Control).GetMethod(pas(0), Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance) _
                .Invoke(c, {New MouseEventArgs(MouseButtons.Left, 1, x + dx * pas(1), y + dy * pas(1), 0)})
        Next
    End Sub

    ''' <summary>
    ''' These are the six fields watched. IDLabel follows IDTextBox, and Button2 shifts when
    ''' DevisesComboBox is stretched.
    ''' </summary>
    Private Function Places(ByVal f As Accueil) As Rectangle()
        Return {f.IDTextBox.Bounds, f.IDLabel.Bounds, f.DevisesComboBox.Bounds, f.Button2.Bounds, f.CheckBoxPossession.Bounds, f.CouleurComboBox.Bounds}
    End Function

    <Fact>
    Public Sub Personnaliser_deplace_et_etire_les_champs_qui_gardent_leur_place_jusqu_au_retour_a_l_origine()
        Dim f As Accueil = Demarrer()
        Dim origine() As Rectangle = Places(f)
        ' Hors du mode Personnaliser, la souris ne déplace rien.
        Glisser(f.IDTextBox, 5, 5, 20, 10)
        Assert.Equal(origine, Places(f))

        f.PersonnaliserToolStripMenuItem.PerformClick()
        Assert.True(f.PersonnaliserToolStripMenuItem.Checked)
        Glisser(f.IDTextBox, 5, 5, 20, 10)
        Glisser(f.DevisesComboBox, f.DevisesComboBox.Width - 2, 5, 30, 0)
        Dim coche As Boolean = f.CheckBoxPossession.Checked
        Glisser(f.CheckBoxPossession, 5, 5, 0, 40)
        ' Dragging the check box must not toggle it.
        Assert.Equal(coche, f.CheckBoxPossession.Checked)
        Glisser(f.CouleurComboBox, 5, 5, -15, 5)
        Dim attendu() As Rectangle = {origine(0), origine(1), origine(2), origine(3), origine(4), origine(5)}
        ' Moving the text box by (20, 10) moves its label by the same offset.
        attendu(0).Offset(20, 10) : attendu(1).Offset(20, 10)
        ' A drag that starts 2 pixels from the combo box's right edge widens it by 30, and Button2
        ' shifts right by 30.
        attendu(2).Width += 30 : attendu(3).Offset(30, 0)
        attendu(4).Offset(0, 40) : attendu(5).Offset(-15, 5)
        Assert.Equal(attendu, Places(f))
        f.PersonnaliserToolStripMenuItem.PerformClick()
        ' Leaving the mode turns AUTORISER_DRAG off.
        Assert.False(f.AUTORISER_DRAG)

        ' The places come back after a restart, with the mode off.
        f = Demarrer(neuf:=False)
        Assert.Equal(attendu, Places(f))
        Assert.False(f.PersonnaliserToolStripMenuItem.Checked)

        ' En reprenant le mode, le retour à la disposition d'origine est proposé.
        Repondre("Oui")
        f.PersonnaliserToolStripMenuItem.PerformClick()
        Assert.Equal(origine, Places(f))
        ' Only one message was shown, the Personnaliser question.
        Assert.StartsWith("Personnaliser", Vus.Single())
        ' This drag after the reset is stored again and comes back at the next launch.
        Glisser(f.IDTextBox, 5, 5, 20, 10)
        f = Demarrer(neuf:=False)
        Assert.Equal(attendu(0), f.IDTextBox.Bounds)

        ' Un autre écran efface aussi les places enregistrées.
        SaveSetting("DataHh", "ListItem", "LRX", "800")
        f = Demarrer(neuf:=False)
        Assert.Equal(origine, Places(f))
        Fermer()
    End Sub

    ''' <summary>
    ''' Custom labels show on the form, in the grid header and in the menu. Cancel changes nothing,
    ''' and a field left empty brings back the original label.
    ''' </summary>
    <Fact>
    Public Sub Les_libelles_personnalises_s_affichent_partout_et_vides_rendent_le_libelle_d_origine()
        Dim f As Accueil = Demarrer()
        ' The text boxes are taken by position: box 0 holds Catégorie, box 5 Matière and box 8 the
        ' custom field, as the asserts below show. ' Alliage ' is trimmed when saved.
        Repondre(Sub(d As Form)
                     Dim zones = Controles(d).OfType(Of TextBox)().ToList()
                     zones(0).Text = "Série"
                     zones(5).Text = " Alliage "
                     zones(8).Text = "Référence"
                     Cliquer(d, "OK")
                 End Sub)
        f.LibéllésPersonnalisésToolStripMenuItem.PerformClick()

        f = Demarrer(neuf:=False)
        Assert.Equal({"Série", "Série", "Série"}, {f.Label12.Text, f.MonnaieDataGridView.Columns("Categorie").HeaderText, f.CatégorieToolStripMenuItem.Text})
        Assert.Equal({"Alliage", "Alliage", "Alliage"}, {f.MatièreLabel.Text, f.MonnaieDataGridView.Columns("NAmeMatiere").HeaderText, f.MatièreToolStripMenuItem1.Text})
        Assert.Equal({"Référence", "Référence"}, {f.Label22.Text, f.MonnaieDataGridView.Columns("Personnalise").HeaderText})

        ' Annuler ne change rien ; une zone vidée rend le libellé d'origine, les autres restent.
        Dim affiche As String = Nothing
        ' The first opening is cancelled. The second reads its first box, empties it and confirms.
        Repondre("Annuler", Sub(d As Form)
                                Dim zone = Controles(d).OfType(Of TextBox)().First()
                                affiche = zone.Text
                                zone.Text = ""
                                Cliquer(d, "OK")
                            End Sub)
        f.LibéllésPersonnalisésToolStripMenuItem.PerformClick()
        Assert.Equal("Série", f.Label12.Text)
        f.LibéllésPersonnalisésToolStripMenuItem.PerformClick()
        ' The dialog showed the label that was saved.
        Assert.Equal("Série", affiche)
        f = Demarrer(neuf:=False)
        Assert.Equal({"Catégorie", "Catégorie", "Catégorie"}, {f.Label12.Text, f.MonnaieDataGridView.Columns("Categorie").HeaderText, f.CatégorieToolStripMenuItem.Text})
        ' Matière keeps its custom label after Catégorie is emptied.
        Assert.Equal("Alliage", f.MatièreLabel.Text)
        Fermer()
    End Sub

End Class
