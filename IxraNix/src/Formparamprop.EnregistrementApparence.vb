' Writes the appearance settings edited in this form to an INI file through
' WritePrivateProfileString. Each entry of List3 is matched by its index to a settings section,
' and arrayprop and arraydegrade must hold an entry at that same index. The colour, font, image
' and gradient values come from those two arrays, and the results returned by the write calls are
' ignored.
Partial Friend Class Formparamprop
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Takes the INI path by reference but never reassigns it; List3 only supplies the number of
    ''' entries to save.
    ''' </summary>
    Sub saveapparence(ByRef fileIniFth As String)
        Dim i
        Dim conf As Short
        Dim chaine1, chaine2, section As String
        section = ""
        ' Any statement that fails, such as an index past the end of arrayprop, is skipped by
        ' Resume Next, and saving carries on with the next line.
        On Error GoTo bye
        For i = 0 To List3.Items.Count - 1
            Select Case i
                Case 0
                    section = "mdiform"
                    chaine1 = "colorUser1"
                    chaine2 = arrayprop(i).couleurl1
                    conf = DeclareCS32.WritePrivateProfileString(section, chaine1, chaine2, fileIniFth)
                    chaine1 = "colorUser2"
                    chaine2 = arrayprop(i).couleurl2
                    conf = DeclareCS32.WritePrivateProfileString(section, chaine1, chaine2, fileIniFth)
                    ' Applies the stored background to the MDI window only when no theme is
                    ' selected; Val parses the value, so a non-numeric string gives colour 0.
                    If ComboTheme.SelectedIndex = -1 Then MDIForm1.BackColor = System.Drawing.ColorTranslator.FromOle(CInt(Val(arrayprop(i).couleurfond)))
                Case 1
                    section = "dossier"
                    chaine1 = "colorlist1"
                    chaine2 = arrayprop(i).couleurl1
                    ' The list colours are written to the option section, not to the dossier
                    ' section that the shared keys below use.
                    conf = DeclareCS32.WritePrivateProfileString("option", chaine1, chaine2, fileIniFth)
                    chaine1 = "colorlist2"
                    chaine2 = arrayprop(i).couleurl2
                    conf = DeclareCS32.WritePrivateProfileString("option", chaine1, chaine2, fileIniFth)
                Case 2
                    section = "consultation"
                Case 3
                    section = "biologie"
                Case 4
                    section = "ordonnance"
                Case 5
                    section = "certificat"
                Case 6
                    section = "courrier"
                Case 7
                    section = "cro"
                Case 8
                    section = "correspondance"
                Case 9
                    section = "comptabilisation"
                Case 10
                    section = "ficheflash"
            End Select
            ' These keys are written for every index; indices above 10 match no case and reuse the
            ' section left by the previous pass.
            chaine1 = "color"
            chaine2 = arrayprop(i).couleurfond
            conf = DeclareCS32.WritePrivateProfileString(section, chaine1, chaine2, fileIniFth)
            chaine1 = "colorfont"
            chaine2 = arrayprop(i).couleurfont
            conf = DeclareCS32.WritePrivateProfileString(section, chaine1, chaine2, fileIniFth)
            chaine1 = "colorzs"
            chaine2 = arrayprop(i).couleurfondzs
            conf = DeclareCS32.WritePrivateProfileString(section, chaine1, chaine2, fileIniFth)
            chaine1 = "colorfontzs"
            chaine2 = arrayprop(i).couleurfontzs
            conf = DeclareCS32.WritePrivateProfileString(section, chaine1, chaine2, fileIniFth)
            'si type image
            chaine1 = "typeimage"
            chaine2 = arrayprop(i).typeimage
            conf = DeclareCS32.WritePrivateProfileString(section, chaine1, chaine2, fileIniFth)
            chaine1 = "boldfont"
            ' The boolean is stored as the text 1 or 0.
            If arrayprop(i).boldfont = True Then
                chaine2 = 1
            Else
                chaine2 = 0
            End If
            conf = DeclareCS32.WritePrivateProfileString(section, chaine1, chaine2, fileIniFth)
            'si c'etait un image
            chaine1 = "pathimage"
            chaine2 = arrayprop(i).pathimage
            conf = DeclareCS32.WritePrivateProfileString(section, chaine1, chaine2, fileIniFth)
            ' Here boldfont marks an active gradient; keys are numbered from 1, so index 0 writes
            ' actif1, cold1 and cola1.
            If arraydegrade(i).boldfont = True Then
                chaine1 = "actif" & Val(i + 1)
                chaine2 = arraydegrade(i).pathimage
                conf = DeclareCS32.WritePrivateProfileString("degrade", chaine1, chaine2, fileIniFth)
                chaine1 = "cold" & Val(i + 1)
                chaine2 = arraydegrade(i).couleurfond
                conf = DeclareCS32.WritePrivateProfileString("degrade", chaine1, chaine2, fileIniFth)
                chaine1 = "cola" & Val(i + 1)
                chaine2 = arraydegrade(i).couleurfont
                conf = DeclareCS32.WritePrivateProfileString("degrade", chaine1, chaine2, fileIniFth)
            Else
                chaine1 = "actif" & Val(i + 1)
                ' An inactive gradient writes only actif with 0, so any cold and cola keys written
                ' earlier stay in the file.
                conf = DeclareCS32.WritePrivateProfileString("degrade", chaine1, "0", fileIniFth)
            End If
            ' The reset sits inside the loop, so it does not run when List3 is empty.
            _bttheme_0.Tag = False
        Next i
        Exit Sub
bye:
        Resume Next
    End Sub

End Class
