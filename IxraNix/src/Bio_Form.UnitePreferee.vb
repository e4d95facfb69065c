' Saves a preferred unit: the menu click maps the focused FisiOldPresc row to a BioTab index,
' takes that entry's unit at indexParcoursLie, and stores it for the variable code through mydb.
Partial Class Bio_Form
	Inherits System.Windows.Forms.Form

    Private Sub DefinirCommeUnitePrefereeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DefinirCommeUnitePrefereeToolStripMenuItem.Click
        Dim index As Integer = Bio_Comment.getFocusedBioIdent(CShort(FisiOldPresc.FocusedItem.Index))
        Dim variable As DMPLibrary.Tools.CDAReader.uneUniteVariable = BioTab(index).variable.uniteVariable(BioTab(index).indexParcoursLie)
        Teleservices.CommunBiologie.setUnitePreferee(mydb, BioTab(index).variable.codeVariable, variable.uniteVariable)

    End Sub

End Class
