' Reads per-item appearance settings from an INI file into two parallel arrays, one slot per entry
' of List3. arrayprop holds colours, the bold flag, the image type and the background image path,
' and arraydegrade holds gradient settings. loadapparence must run after List3 is filled, because
' the item count sizes both arrays and bounds the loop. Each index maps to a fixed INI section,
' while the gradient values for every index come from the shared "degrade" section, keyed by index
' plus one. Errors are shown in a message box and loading resumes at the next statement.
Partial Class Formparamprop
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Element i of each array describes List3 item i. arraydegrade reuses the type_prop fields
    ''' with different meanings, set in the gradient part of the loop.
    ''' </summary>
    Dim arrayprop() As type_prop, arraydegrade() As type_prop

    Public Sub loadapparence(ByRef fileIniFth As String)
        On Error GoTo syncpas_Err
        Dim Ty As Short, valeur As String, ll As Integer, imm As String, section As String
        ' The 16-character buffer means GetPrivateProfileString writes at most 15 characters plus
        ' a terminator and returns the count copied. Left then uses that count to cut off the
        ' padding.
        imm = Space(16)
        valeur = ""
        ' The upper bound equals the item count, so the arrays hold one element beyond the last
        ' list index. Preserve keeps the values from an earlier call.
        ReDim Preserve arrayprop(List3.Items.Count)
        ReDim Preserve arraydegrade(List3.Items.Count)
        section = ""
        For Ty = 0 To List3.Items.Count - 1
            Select Case Ty
                Case 0
                    section = "mdiform"
                    ll = DeclareCS32.GetPrivateProfileString("mdiform", "colorUser1", "&H80000002", imm, 16, fileIniFth)
                    arrayprop(Ty).couleurl1 = Strings.Left(imm, ll)
                    ll = DeclareCS32.GetPrivateProfileString("mdiform", "colorUser2", "&H80000003", imm, 16, fileIniFth)
                    arrayprop(Ty).couleurl2 = Strings.Left(imm, ll)
                Case 1
                    section = "dossier"
                    ' Item 1 takes its list colours from the "option" section rather than from
                    ' "dossier".
                    ll = DeclareCS32.GetPrivateProfileString("option", "colorlist1", "&HFFFFFF", imm, 16, fileIniFth)
                    arrayprop(Ty).couleurl1 = Strings.Left(imm, ll)
                    ll = DeclareCS32.GetPrivateProfileString("option", "colorlist2", "&HC0FFFF", imm, 16, fileIniFth)
                    arrayprop(Ty).couleurl2 = Strings.Left(imm, ll)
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
            ll = DeclareCS32.GetPrivateProfileString(section, "color", "&H8", imm, 16, fileIniFth)
            arrayprop(Ty).couleurfond = Strings.Left(imm, ll)
            ll = DeclareCS32.GetPrivateProfileString(section, "colorfont", "&H00800000&", imm, 16, fileIniFth)
            arrayprop(Ty).couleurfont = Strings.Left(imm, ll)

            ll = DeclareCS32.GetPrivateProfileString(section, "colorzs", "&H80000005&", imm, 16, fileIniFth)
            arrayprop(Ty).couleurfondzs = Strings.Left(imm, ll)
            ll = DeclareCS32.GetPrivateProfileString(section, "colorfontzs", "&H80000008&", imm, 16, fileIniFth)
            arrayprop(Ty).couleurfontzs = Strings.Left(imm, ll)

            ll = DeclareCS32.GetPrivateProfileInt(section, "typeimage", 0, fileIniFth)
            arrayprop(Ty).typeimage = ll
            ll = DeclareCS32.GetPrivateProfileInt(section, "boldfont", 0, fileIniFth)
            If ll = 0 Then
                arrayprop(Ty).boldfont = False
            Else
                arrayprop(Ty).boldfont = True
            End If
            valeur = Space(255)
            ll = DeclareCS32.GetPrivateProfileString(section, "pathimage", "aucun", valeur, 255, fileIniFth)
            valeur = Strings.Left(valeur, ll)
            If valeur = "" Then valeur = "aucun"
            If valeur <> "aucun" Then
                ' A value with no backslash is treated as a bare file name and prefixed with
                ' varpathmod; for example, "fond.jpg" becomes varpathmod & "fond.jpg".
                If InStrRev(valeur, "\") = 0 Then
                    valeur = varpathmod & valeur
                End If
            End If
            arrayprop(Ty).pathimage = valeur
            'deg
            valeur = Space(255)
            ' The key is "actif" plus the index plus one, so Ty = 0 reads "actif1". Only the first
            ' character of the value is kept.
            ll = DeclareCS32.GetPrivateProfileString("degrade", "actif" & Val(Ty + 1), 0, valeur, 255, fileIniFth)
            valeur = Strings.Left(valeur, 1)
            ' Modes 1 to 4 mark the gradient active. boldfont is reused as the on/off flag and
            ' pathimage keeps the mode digit. The default "0" leaves the gradient off.
            If valeur < 1 Or valeur > 4 Then
                arraydegrade(Ty).boldfont = False
            Else
                arraydegrade(Ty).boldfont = True '--> actifs
                arraydegrade(Ty).pathimage = valeur
            End If

            valeur = Space(255)
            ' The cold and cola keys hold the two gradient colours, which are stored in
            ' couleurfond and couleurfont.
            ll = DeclareCS32.GetPrivateProfileString("degrade", "cold" & Val(Ty + 1), 12648447, valeur, 255, fileIniFth)
            arraydegrade(Ty).couleurfond = Strings.Left(valeur, ll)
            valeur = Space(255)
            ll = DeclareCS32.GetPrivateProfileString("degrade", "cola" & Val(Ty + 1), 12648384, valeur, 255, fileIniFth)
            arraydegrade(Ty).couleurfont = Strings.Left(valeur, ll)

        Next Ty

        SSPanel_degrade.Visible = True
        Exit Sub
syncpas_Err:
        ' Resume Next continues with the statement after the one that failed, so one bad entry
        ' does not stop the remaining settings from loading.
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "Erreur :" & Err.Number)
        Resume Next
    End Sub

End Class
