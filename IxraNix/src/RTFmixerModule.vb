' Merges keyword replacements, each itself an RTF fragment, into an RTF template file, and can
' also re-indent an RTF file for reading. RTF_Fusionner reads the template and extracts its font
' and color tables. It appends each fragment's fonts and colors to those tables under new indices
' and rewrites the fragment's references through a temporary "\fisi" marker, which is stripped
' afterwards. It then rebuilds both tables in the template and substitutes each keyword with a
' cleaned, brace-wrapped copy of its fragment. Several routines use file numbers 1 and 2, so none
' of them may run while another holds those numbers open.
Option Strict Off
Option Explicit On
Module RTFmixerModule

    ''' <summary>
    ''' One font or color table entry: the index it had in its source document, its RTF text, and
    ''' the index it is given in the merged table. Slot 0 of every array of these is left empty and
    ''' entries start at 1.
    ''' </summary>
    Structure Table
        Dim CurrentIndex As Integer
        Dim Rtf As String
        Dim newIndex As Integer
    End Structure

    Public Const RTFMIXER_VERSION As String = "1.21"

    ''' <summary>
    ''' Builds pFichierResultat from the template with each pMotCle(i) replaced by pRemplacement(i),
    ''' for i from 1 to lNombreMotsCles. Both arrays are 1-based and are modified in place: keywords
    ''' are trimmed, and replacements are renumbered and stripped of the marker. Returns True on
    ''' success, or when merging is switched off. On any exception it shows a message, closes files
    ''' 1 and 2 and returns False.
    ''' </summary>
    Function RTF_Fusionner(ByRef pFichierModele As String, ByRef lNombreMotsCles As Integer, ByRef pMotCle() As String, ByRef pRemplacement() As String, ByRef pFichierResultat As String, ByRef pFichierIniIxraNix As String) As Boolean

        Dim lNumTable As Integer
        Dim lNumNewTable As Integer
        Dim lValeurInConst As String
        Dim lLigneModele As String
        Dim i As Integer
        Dim j As Integer
        Dim lFontTable(0) As Table
        Dim lColorTable(0) As Table
        Dim lNbFontTable As Integer
        Dim lNbColorTable As Integer
        Dim Rtf As String = ""
        Dim lNewFontTable(0) As Table
        Dim lNewColorTable(0) As Table
        Dim lNbNewFontTable As Integer
        Dim lNbNewColorTable As Integer
        Dim rtf_MDFMN As String = ""
        Dim rtf_MDFMC As String = ""
        Dim action As String = ""

        Try

            ' Setting Actif=0 in the RTFmixer section turns merging off, and the template is
            ' copied unchanged; a missing key defaults to 1, so merging is on.
            If DeclareCS32.GetPrivateProfileInt("RTFmixer", "Actif", 1, pFichierIniIxraNix) = 0 Then
                FileCopy(pFichierModele, pFichierResultat)
                RTF_Fusionner = True
                Exit Function
            End If

            ' An empty keyword would match at every position, so it is swapped for a fixed
            ' placeholder word.
            For i = 1 To lNombreMotsCles
                pMotCle(i) = Trim(pMotCle(i))
                If Len(pMotCle(i)) = 0 Then
                    pMotCle(i) = "%zorglub"
                End If
            Next

            Rtf = ""
            action = "1 " & pFichierModele
            ' Reads the template as text, dropping empty lines and joining the others with CRLF; a
            ' line that fails to read keeps the previous line's value.
            FileOpen(1, pFichierModele, OpenMode.Input, OpenAccess.Default, OpenShare.Default, 255)
            Do While Not EOF(1)
                Try
                    lLigneModele = LineInput(1)
                Catch ex As Exception

                End Try

                If Len(lLigneModele) > 0 Then
                    Rtf = Rtf & lLigneModele & vbCrLf
                End If
            Loop
            FileClose(1)

            RTF_RecupererFontTableDeRTF(Rtf, lFontTable, lNbFontTable)
            RTF_RecupererColorTableDeRTF(Rtf, lColorTable, lNbColorTable)

            ' New font numbers continue from the index of the template's last font entry. With no
            ' fonts, slot 0 gives 0, so the first added font becomes 1.
            lNumNewTable = lFontTable(lNbFontTable).CurrentIndex

            ' Fonts and colors of every replacement are appended to the same growing tables, so
            ' two replacements never share a new index.
            For i = 1 To lNombreMotsCles
                RTF_RecupererFontTableDeRTF(pRemplacement(i), lNewFontTable, lNbNewFontTable)
                RTF_RecupererColorTableDeRTF(pRemplacement(i), lNewColorTable, lNbNewColorTable)

                ' Example: the template ends at \f2 and the fragment has fonts \f0 and \f1. They
                ' are appended as \f3 and \f4, and the fragment's \f0 and \f1 references are
                ' rewritten to point at those numbers.
                For j = 1 To lNbNewFontTable
                    lNbFontTable = lNbFontTable + 1
                    ReDim Preserve lFontTable(lNbFontTable)
                    lFontTable(lNbFontTable) = lNewFontTable(j)
                    lNumNewTable = lNumNewTable + 1
                    RTF_ChangerFontIndexDeFontTable(lFontTable(lNbFontTable), lNumNewTable)
                    ' The rewritten reference is written as "\fisif" plus the number, which no
                    ' longer reads as "\f" followed by a digit. Without this, turning \f0 into \f1
                    ' would be turned again into \f2 when old index 1 is processed on the next
                    ' pass.
                    pRemplacement(i) = RTF_ChangerFontIndexDeRTF(pRemplacement(i), lNewFontTable(j).CurrentIndex, lFontTable(lNbFontTable).newIndex)
                Next

                For j = 1 To lNbNewColorTable
                    lNbColorTable = lNbColorTable + 1
                    ReDim Preserve lColorTable(lNbColorTable)
                    lColorTable(lNbColorTable) = lNewColorTable(j)
                    ' A color's new index is its position in the merged table, because the rebuilt
                    ' table begins with an empty default entry at index 0. Example: with 3
                    ' template colors, the fragment's first color becomes \cf4.
                    lColorTable(lNbColorTable).newIndex = lNbColorTable
                    pRemplacement(i) = RTF_ChangerColorIndexDeRTF(pRemplacement(i), lNewColorTable(j).CurrentIndex, lColorTable(lNbColorTable).newIndex)
                Next

                ' All renumbering for this fragment is done, so the "\fisi" markers are removed to
                ' give plain \f, \cf, \cb and \highlight words.
                pRemplacement(i) = RTF_EnleverFisiDeRTF(pRemplacement(i))
            Next

            ' Each font entry keeps its own braces, so the entries are simply concatenated inside
            ' a new fonttbl group.
            rtf_MDFMN = "{\fonttbl"
            For i = 1 To lNbFontTable
                rtf_MDFMN = rtf_MDFMN & lFontTable(i).Rtf
            Next
            rtf_MDFMN = rtf_MDFMN & "}"

            ' The leading ";" restores the empty default color that the extractors skip, keeping
            ' entry i at color index i.
            rtf_MDFMC = "{\colortbl ;"
            For i = 1 To lNbColorTable
                rtf_MDFMC = rtf_MDFMC & lColorTable(i).Rtf & ";"
            Next
            rtf_MDFMC = rtf_MDFMC & "}"

            ' Each call replaces the whole brace group that holds the named table; if the template
            ' has no such table, nothing is inserted.
            RTF_RemplacerTableDansRTF("fonttbl", Rtf, rtf_MDFMN)
            RTF_RemplacerTableDansRTF("colortbl", Rtf, rtf_MDFMC)

            For i = 1 To lNombreMotsCles

                ' The fragment is cleaned and wrapped in braces before substitution, so only
                ' whitelisted formatting reaches the template and its effect stays inside the
                ' inserted group.
                RTF_RemplacerChaineDansRTF(pMotCle(i), Rtf, RTF_NettoyerChainePourInsertion(pRemplacement(i), pFichierIniIxraNix))

            Next

            rtf_MDFMC = rtf_MDFMC & "\par }}"

            action = "2 " & pFichierResultat
            ' Output mode recreates the result file; PrintLine adds a final line break after the
            ' text.
            FileOpen(2, pFichierResultat, OpenMode.Output)
            PrintLine(2, Rtf)
            FileClose(2)

            RTF_Fusionner = True

        Catch err As Exception

            ' The action text names the step (1 for reading, 2 for writing) and the file being
            ' handled when the error occurred.
            MsgBox("Une erreur s'est produite dans la gestion de format." & vbCrLf & "L'impression risque d'être dégradée." & vbCrLf & action & vbCrLf & err.Message & vbCrLf & err.StackTrace, MsgBoxStyle.Critical, "Attention")

            RTF_Fusionner = False

            ' Each file is closed in its own Try, because the file that was not open throws and
            ' must not stop the other close.
            Try
                FileClose(1)
            Catch e As Exception

            End Try

            Try
                FileClose(2)
            Catch erre As Exception

            End Try
            Exit Function

        End Try
    End Function

    ''' <summary>
    ''' Rewrites an RTF file one character at a time so that every group and control word starts on
    ''' its own line, indented with tabs by nesting depth. It deletes any existing result first.
    ''' Errors after the template is opened are ignored.
    ''' </summary>
    Sub RTF_Indenter(ByRef pFichierModele As String, ByRef pFichierResultat As String)

        Dim lLigneModele As String
        Dim i As Integer
        Dim lAncienIndent As Short
        Dim lDerniereLigneVide As Boolean
        Dim lNouvCar As String
        Dim lNouvIndent As Short
        Dim k As Short
        Dim lCaractereIndentation As String = "    "

        ' The four-space default is overwritten, so indentation is always one tab per level.
        lCaractereIndentation = vbTab

        FileOpen(1, pFichierModele, OpenMode.Binary)
        On Error Resume Next

        If Dir(pFichierResultat) <> "" Then Kill(pFichierResultat)
        FileOpen(2, pFichierResultat, OpenMode.Output)
        ' Starting at -1 makes the outermost "{" depth 0, so it is written without a leading line
        ' break or indent.
        lAncienIndent = -1

        Do While Not EOF(1)
            lLigneModele = LineInput(1)

            For i = 1 To Len(lLigneModele)
                lNouvCar = Mid(lLigneModele, i, 1)
                Select Case lNouvCar
                    Case "{"
                        lAncienIndent = lAncienIndent + 1

                        If lAncienIndent > 0 Then
                            Print(2, vbCrLf)
                            For lNouvIndent = 1 To lAncienIndent
                                Print(2, lCaractereIndentation)
                            Next
                        End If

                        Print(2, lNouvCar)

                    ' A "\'" hex escape is part of the text, so it stays inline instead of
                    ' starting a new line like a control word.
                    Case "\"
                        If Mid(lLigneModele, i + 1, 1) = "'" Then

                            Print(2, lNouvCar)

                        Else

                            If lAncienIndent > 0 Then
                                Print(2, vbCrLf)
                                For lNouvIndent = 1 To lAncienIndent
                                    Print(2, lCaractereIndentation)
                                Next
                            End If

                            Print(2, lNouvCar)
                            lDerniereLigneVide = True

                        End If

                    ' The closing brace goes on its own line at the group's depth, followed by a
                    ' line break and the indent again before the depth drops by one.
                    Case "}"

                        Print(2, vbCrLf)

                        For lNouvIndent = 1 To lAncienIndent
                            Print(2, lCaractereIndentation)
                        Next

                        Print(2, lNouvCar & vbCrLf)
                        If lAncienIndent > 0 Then
                            Print(2, vbCrLf)
                            For lNouvIndent = 1 To lAncienIndent
                                Print(2, lCaractereIndentation)
                            Next
                        End If
                        lAncienIndent = lAncienIndent - 1

                    Case Else
                        If lDerniereLigneVide Then
                            Print(2, lNouvCar)
                            lDerniereLigneVide = False
                        Else
                            Print(2, lNouvCar)
                        End If

                End Select
            Next
        Loop

        FileClose(1)
        FileClose(2)

    End Sub

    ''' <summary>
    ''' File-based variant of RTF_RecupererFontTableDeRTF. It reads pFile line by line with errors
    ''' ignored. Text stays pending across lines with no separator, so an entry that spans lines is
    ''' joined into one.
    ''' </summary>
    Sub RTF_RecupererFontTableDeFichier(ByRef pFile As String, ByRef ft() As Table, ByRef nbft As Integer)

        Dim i As Integer
        Dim lLigneModele As String = ""
        Dim npos As Integer
        Dim ldebutft As Boolean
        Dim lLieCar As String = ""
        Dim lLieLigne As String = ""
        Dim nbAccolade As Short

        Dim ok As Boolean

        On Error Resume Next

        ldebutft = False
        nbft = 0
        ReDim ft(nbft)
        nbAccolade = 0

        ok = True

        FileOpen(1, pFile, OpenMode.Binary)
        Do While Not EOF(1) And ok
            lLigneModele = LineInput(1)
            For i = 1 To Len(lLigneModele)
                If Not ldebutft Then
                    npos = InStr(lLigneModele, "\fonttbl")
                    If npos > 0 Then
                        ldebutft = True
                        ' Jumps to the last character of "\fonttbl"; the loop increment then
                        ' starts the scan just after it. Lines before the table are skipped whole.
                        i = npos + 7
                    Else
                        i = Len(lLigneModele)
                    End If
                Else
                    lLieCar = Mid(lLigneModele, i, 1)
                    Select Case lLieCar
                        Case "{"
                            nbAccolade = nbAccolade + 1
                            If nbAccolade = 1 Then
                                lLieLigne = lLieCar
                            Else
                                lLieLigne = lLieLigne & lLieCar
                            End If
                        Case "}"
                            nbAccolade = nbAccolade - 1
                            If nbAccolade = 0 Then
                                lLieLigne = lLieLigne & lLieCar
                                nbft = nbft + 1
                                ReDim Preserve ft(nbft)
                                ft(nbft).CurrentIndex = RTF_RecupererFontIndexDeRTF(lLieLigne)
                                ft(nbft).newIndex = ft(nbft).CurrentIndex
                                ft(nbft).Rtf = lLieLigne
                                lLieLigne = ""
                            Else
                                If nbAccolade > 0 Then
                                    lLieLigne = lLieLigne & lLieCar
                                Else
                                    ' A closing brace with no open entry is the end of the font
                                    ' table, which ends both the line scan and the file loop.
                                    ok = False
                                    Exit For
                                End If
                            End If
                        Case Else
                            lLieLigne = lLieLigne & lLieCar
                    End Select
                End If
            Next
        Loop

        FileClose(1)

    End Sub

    ''' <summary>
    ''' File-based variant of RTF_RecupererColorTableDeRTF, reading pFile line by line with errors
    ''' ignored; the first "}" after "\colortbl" ends the read.
    ''' </summary>
    Sub RTF_RecupererColorTableDeFichier(ByRef pFile As String, ByRef ct() As Table, ByRef nbct As Integer)

        On Error Resume Next

        Dim i As Integer
        Dim lLigneModele As String
        Dim npos As Integer
        Dim ldebutct As Boolean = False
        nbct = 0
        ReDim ct(nbct)
        Dim lLieCar As String
        Dim lLieLigne As String
        Dim ok As Boolean = True

        lLieLigne = ""


        FileOpen(1, pFile, OpenMode.Binary)
        Do While Not EOF(1) And ok
            lLigneModele = LineInput(1)
            For i = 1 To Len(lLigneModele)
                If Not ldebutct Then
                    npos = InStr(lLigneModele, "\colortbl")
                    If npos > 0 Then
                        ldebutct = True
                        ' Jumps to the last character of "\colortbl", so scanning starts right
                        ' after the word.
                        i = npos + 8
                    Else
                        i = Len(lLigneModele)
                    End If
                Else
                    lLieCar = Mid(lLigneModele, i, 1)
                    Select Case lLieCar
                        Case ";"
                            If Len(Trim(lLieLigne)) > 0 Then
                                nbct = nbct + 1
                                ReDim Preserve ct(nbct)
                                ct(nbct).CurrentIndex = nbct
                                ct(nbct).newIndex = nbct
                                ct(nbct).Rtf = Trim(lLieLigne)
                                lLieLigne = ""
                            End If
                        Case "}"
                            ok = False
                            Exit For
                        Case Else
                            lLieLigne = lLieLigne & lLieCar
                    End Select
                End If
            Next
        Loop
        FileClose(1)

    End Sub

    ''' <summary>
    ''' Extracts the top-level font entries that follow "\fonttbl" in ligne into ft(1..nbft). Each
    ''' entry is one complete {...} group, and its index is the first \f number inside it. Without
    ''' "\fonttbl", nbft stays 0.
    ''' </summary>
    Sub RTF_RecupererFontTableDeRTF(ByRef ligne As String, ByRef ft() As Table, ByRef nbft As Integer)

        Dim i As Integer
        Dim lLigneModele As String = ""
        Dim npos As Integer
        Dim ldebutft As Boolean = False
        Dim lLieCar As String = ""
        Dim lLieLigne As String = ""
        Dim nbAccolade As Short

        Dim ok As Boolean

        nbft = 0
        ReDim ft(nbft)
        nbAccolade = 0

        ok = True

        For i = 1 To Len(ligne)
            If Not ldebutft Then
                npos = InStr(ligne, "\fonttbl")
                If npos > 0 Then
                    ' Moves i to the last character of "\fonttbl", which is 8 characters long, so
                    ' the next iteration reads the first character after it.
                    i = npos + 7
                    ldebutft = True
                Else
                    Exit For
                End If
            Else
                lLieCar = Mid(ligne, i, 1)
                Select Case lLieCar
                    Case "{"
                        nbAccolade = nbAccolade + 1
                        If nbAccolade = 1 Then
                            lLieLigne = lLieCar
                        Else
                            lLieLigne = lLieLigne & lLieCar
                        End If
                    Case "}"
                        nbAccolade = nbAccolade - 1
                        ' Depth back at zero closes one entry. Example: "{\f1\fswiss Arial;}" is
                        ' stored with CurrentIndex 1 and newIndex 1.
                        If nbAccolade = 0 Then
                            lLieLigne = lLieLigne & lLieCar
                            nbft = nbft + 1
                            ReDim Preserve ft(nbft)
                            ft(nbft).CurrentIndex = RTF_RecupererFontIndexDeRTF(lLieLigne)
                            ft(nbft).newIndex = ft(nbft).CurrentIndex
                            ft(nbft).Rtf = lLieLigne
                            lLieLigne = ""
                        ElseIf nbAccolade > 0 Then
                            lLieLigne = lLieLigne & lLieCar
                        Else
                            ' Depth below zero means the brace that closes the fonttbl group was
                            ' reached.
                            ok = False
                            Exit For
                        End If
                    Case Else
                        lLieLigne = lLieLigne & lLieCar
                End Select
            End If
        Next

    End Sub

    ''' <summary>
    ''' Extracts the colors after "\colortbl" in ligne into ct(1..nbct), each numbered by its
    ''' position. Entries that are empty after trimming, such as the default before the first ";",
    ''' are not counted. Example: "{\colortbl ;\red255\green0\blue0;}" gives one entry, index 1.
    ''' </summary>
    Sub RTF_RecupererColorTableDeRTF(ByRef ligne As String, ByRef ct() As Table, ByRef nbct As Integer)

        Dim i As Integer
        Dim npos As Integer
        Dim ldebutct As Boolean = False
        nbct = 0
        ReDim ct(nbct)
        Dim lLieCar As String
        Dim lLieLigne As String
        Dim ok As Boolean = True

        lLieLigne = ""

        For i = 1 To Len(ligne)
            If Not ldebutct Then
                npos = InStr(ligne, "\colortbl")
                If npos > 0 Then
                    ldebutct = True
                    i = npos + 8
                Else
                    Exit For
                End If
            Else
                lLieCar = Mid(ligne, i, 1)
                Select Case lLieCar
                    Case ";"
                        If Len(Trim(lLieLigne)) > 0 Then
                            nbct = nbct + 1
                            ReDim Preserve ct(nbct)
                            ct(nbct).CurrentIndex = nbct
                            ct(nbct).newIndex = nbct
                            ct(nbct).Rtf = Trim(lLieLigne)
                            lLieLigne = ""
                        End If
                    ' Color entries contain no braces, so the first "}" ends the table.
                    Case "}"
                        ok = False
                        Exit For
                    Case Else
                        lLieLigne = lLieLigne & lLieCar
                End Select
            End If
        Next

    End Sub

    ''' <summary>
    ''' Returns the number after the first "\f" that is directly followed by a digit, or 0 if there
    ''' is none. Words such as \fswiss do not match. Example: "{\f12\fnil Courier;}" gives 12.
    ''' </summary>
    Function RTF_RecupererFontIndexDeRTF(ByRef Rtf As String) As Integer

        Dim i As Integer

        RTF_RecupererFontIndexDeRTF = 0
        For i = 1 To Len(Rtf)
            If Mid(Rtf, i, 2) = "\f" And Mid(Rtf, i + 2, 1) >= "0" And Mid(Rtf, i + 2, 1) <= "9" Then
                RTF_RecupererFontIndexDeRTF = Val(Mid(Rtf, i + 2))
                Exit For
            End If
        Next

    End Function

    Sub RTF_AfficherTable(ByRef t() As Table, ByRef nb As Integer)

        Dim i As Integer

        For i = 1 To nb
            MsgBox(t(i).CurrentIndex & "/" & t(i).newIndex & " " & t(i).Rtf)
        Next

    End Sub

    ''' <summary>
    ''' Replaces the first "\f&lt;CurrentIndex&gt;" in the entry's text with "\f&lt;newIndex&gt;"
    ''' and records newIndex. Example: "{\f0\fnil Arial;}" with 5 becomes "{\f5\fnil Arial;}".
    ''' </summary>
    Sub RTF_ChangerFontIndexDeFontTable(ByRef t As Table, ByRef newIndex As Integer)

        Dim oldTag As String
        Dim i As Integer

        oldTag = "\f" & t.CurrentIndex
        i = InStr(t.Rtf, oldTag)
        If i > 0 Then
            t.Rtf = Microsoft.VisualBasic.Left(t.Rtf, i - 1) & "\f" & newIndex & Microsoft.VisualBasic.Right(t.Rtf, Microsoft.VisualBasic.Len(t.Rtf) - i - Microsoft.VisualBasic.Len(oldTag) + 1)
        End If
        t.newIndex = newIndex

    End Sub

    ''' <summary>
    ''' Copies Rtf, replacing each \f reference whose number equals oldIndex with the marked form
    ''' "\fisif&lt;newIndex&gt;". Other text and other font numbers are copied unchanged.
    ''' </summary>
    Function RTF_ChangerFontIndexDeRTF(ByRef Rtf As String, ByRef oldIndex As Integer, ByRef newIndex As Integer) As String

        Dim i As Integer

        RTF_ChangerFontIndexDeRTF = ""
        For i = 1 To Len(Rtf)
            If Mid(Rtf, i, 2) = "\f" And Mid(Rtf, i + 2, 1) >= "0" And Mid(Rtf, i + 2, 1) <= "9" Then
                If Val(Mid(Rtf, i + 2)) = oldIndex Then
                    RTF_ChangerFontIndexDeRTF = RTF_ChangerFontIndexDeRTF & "\fisif" & newIndex
                    ' Advances i until it rests on the last digit of the old number, so the For
                    ' increment resumes right after it. Example: in "\f12 x", i ends on "2".
                    Do
                        i = i + 1
                    Loop While IsNumeric(Mid(Rtf, i + 1, 1))
                Else
                    RTF_ChangerFontIndexDeRTF = RTF_ChangerFontIndexDeRTF & Mid(Rtf, i, 1)
                End If
            Else
                RTF_ChangerFontIndexDeRTF = RTF_ChangerFontIndexDeRTF & Mid(Rtf, i, 1)
            End If
        Next

    End Function

    ''' <summary>
    ''' Finds "\" plus pTypeTable, walks back to the nearest "{" and then forward, counting braces,
    ''' to the matching "}". The whole group, braces included, is replaced by pNewTable.
    ''' </summary>
    Sub RTF_RemplacerTableDansRTF(ByRef pTypeTable As String, ByRef pRTF As String, ByRef pNewTable As String)

        Dim i As Integer
        Dim d As Integer
        Dim f As Integer
        Dim ancount As Integer = 0
        Dim newRTF As String

        d = InStr(pRTF, "\" & pTypeTable)
        If d = 0 Then
            Exit Sub
        End If

        For i = d To 1 Step -1
            If Mid(pRTF, i, 1) = "{" Then Exit For
        Next

        For d = i To Len(pRTF)
            Select Case Mid(pRTF, d, 1)
                Case "{"
                    ancount = ancount + 1
                Case "}"
                    ancount = ancount - 1
                    If ancount = 0 Then
                        f = d
                        Exit For
                    End If
            End Select
        Next

        newRTF = Microsoft.VisualBasic.Left(pRTF, i - 1)
        newRTF = newRTF & pNewTable & Microsoft.VisualBasic.Mid(pRTF, f + 1)
        pRTF = newRTF

    End Sub

    ''' <summary>
    ''' Replaces each occurrence of pMotCle in pRTF with pValeurMC, scanning from the left and
    ''' changing pRTF in place.
    ''' </summary>
    Sub RTF_RemplacerChaineDansRTF(ByRef pMotCle As String, ByRef pRTF As String, ByRef pValeurMC As String)

        Dim i As Integer
        Dim lTexteGauche As String = ""
        Dim lPariteBarreInverse As Short
        Dim lParite As String = ""

        i = 1
        Do

            lParite = Mid(pRTF, i, Len(pMotCle))

            If lParite = pMotCle Then
                lPariteBarreInverse = Asc(Mid(pRTF, i + Microsoft.VisualBasic.Len(pMotCle), 1))
                ' A match counts only when the next character is CR, LF, space, "\" or "}".
                ' Example: "%nom" is replaced in "%nom\par" but not inside "%nomclient".
                If lPariteBarreInverse = 13 Or lPariteBarreInverse = 10 Or lPariteBarreInverse = 32 Or lPariteBarreInverse = 92 Or lPariteBarreInverse = 125 Then
                    lTexteGauche = Microsoft.VisualBasic.Left(pRTF, i - 1)
                    lTexteGauche = lTexteGauche & pValeurMC
                    lTexteGauche = lTexteGauche & Microsoft.VisualBasic.Right(pRTF, Microsoft.VisualBasic.Len(pRTF) - i - Microsoft.VisualBasic.Len(pMotCle) + 1)
                    pRTF = lTexteGauche
                    ' Skips past the inserted value, so text from the replacement is never
                    ' searched for the keyword again.
                    i = i + Microsoft.VisualBasic.Len(pValeurMC) - 1
                End If
            End If
            i = i + 1
        Loop While i < Len(pRTF)

    End Sub

    ''' <summary>
    ''' Replaces every occurrence of ancien in chaine with nouveau, working through the remainder
    ''' after each match so inserted text is not searched again.
    ''' </summary>
    Sub RTF_RemplacerChaine(ByRef chaine As String, ByRef ancien As String, ByRef nouveau As String)

        Dim restchaine As String
        Dim npos As Integer
        Dim nouvellechaine As String

        restchaine = chaine
        nouvellechaine = ""
        Do
            npos = InStr(restchaine, ancien)
            If npos Then
                nouvellechaine = nouvellechaine & Microsoft.VisualBasic.Left(restchaine, npos - 1)
                nouvellechaine = nouvellechaine & nouveau
                restchaine = Microsoft.VisualBasic.Right(restchaine, Microsoft.VisualBasic.Len(restchaine) - npos + 1 - Microsoft.VisualBasic.Len(ancien))
            Else
                nouvellechaine = nouvellechaine & restchaine
            End If
        Loop While npos > 0
        chaine = nouvellechaine

    End Sub

    ''' <summary>
    ''' Copies Rtf, dropping the four letters that follow a "\fisi" backslash. Example: "\fisif3"
    ''' becomes "\f3", "\fisicf2" becomes "\cf2", and "\fisihighlight4" becomes "\highlight4".
    ''' </summary>
    Function RTF_EnleverFisiDeRTF(ByRef Rtf As String) As String

        Dim i As Integer

        RTF_EnleverFisiDeRTF = ""
        For i = 1 To Len(Rtf)
            RTF_EnleverFisiDeRTF = RTF_EnleverFisiDeRTF & Mid(Rtf, i, 1)
            If Mid(Rtf, i, 5) = "\fisi" Then i = i + 4
        Next

    End Function

    ''' <summary>
    ''' Like RTF_ChangerFontIndexDeRTF, but for the color references \cf, \cb and \highlight. Each
    ''' one whose number equals oldIndex is written with the "\fisi" marker and newIndex.
    ''' </summary>
    Function RTF_ChangerColorIndexDeRTF(ByRef Rtf As String, ByRef oldIndex As Integer, ByRef newIndex As Integer) As String

        Dim i As Integer

        RTF_ChangerColorIndexDeRTF = ""

        For i = 1 To Len(Rtf)

            If Mid(Rtf, i, 3) = "\cf" And Mid(Rtf, i + 3, 1) >= "0" And Mid(Rtf, i + 3, 1) <= "9" Then

                If Val(Mid(Rtf, i + 3)) = oldIndex Then

                    RTF_ChangerColorIndexDeRTF = RTF_ChangerColorIndexDeRTF & "\fisicf" & newIndex
                    ' The extra step covers the second letter of "cf"; the loop then stops on the
                    ' last digit of the old number.
                    i = i + 1
                    Do
                        i = i + 1
                    Loop While IsNumeric(Mid(Rtf, i + 1, 1))

                Else

                    RTF_ChangerColorIndexDeRTF = RTF_ChangerColorIndexDeRTF & Mid(Rtf, i, 1)

                End If

            ElseIf Mid(Rtf, i, 3) = "\cb" And Mid(Rtf, i + 3, 1) >= "0" And Mid(Rtf, i + 3, 1) <= "9" Then

                If Val(Mid(Rtf, i + 3)) = oldIndex Then

                    RTF_ChangerColorIndexDeRTF = RTF_ChangerColorIndexDeRTF & "\fisicb" & newIndex
                    i = i + 1
                    Do
                        i = i + 1
                    Loop While IsNumeric(Mid(Rtf, i + 1, 1))

                Else

                    RTF_ChangerColorIndexDeRTF = RTF_ChangerColorIndexDeRTF & Mid(Rtf, i, 1)

                End If

            ElseIf Mid(Rtf, i, 10) = "\highlight" And Mid(Rtf, i + 10, 1) >= "0" And Mid(Rtf, i + 10, 1) <= "9" Then

                If Val(Mid(Rtf, i + 10)) = oldIndex Then

                    RTF_ChangerColorIndexDeRTF = RTF_ChangerColorIndexDeRTF & "\fisihighlight" & newIndex
                    ' Jumping 8 places puts i on the last "h" of "highlight", so the loop ends on
                    ' the last digit of the old number.
                    i = i + 8
                    Do
                        i = i + 1
                    Loop While IsNumeric(Mid(Rtf, i + 1, 1))

                Else

                    RTF_ChangerColorIndexDeRTF = RTF_ChangerColorIndexDeRTF & Mid(Rtf, i, 1)

                End If

            Else

                RTF_ChangerColorIndexDeRTF = RTF_ChangerColorIndexDeRTF & Mid(Rtf, i, 1)

            End If
        Next

    End Function

    ''' <summary>
    ''' Reduces a replacement fragment to the text of one clause plus whitelisted control words, and
    ''' returns it wrapped in braces.
    ''' </summary>
    Function RTF_NettoyerChainePourInsertion(ByVal pRTF As String, ByRef pIni As String) As String

        Dim i As Integer
        Dim lAnciennesClauses As String = ""
        Dim lLieCar As String = ""
        Dim lPrecClause As String = ""
        Dim lReelleClause As String = ""
        Dim lAP As String = ""

        For i = 1 To Len(pRTF)

            lLieCar = Mid(pRTF, i, 1)

            Select Case lLieCar

                ' First pass: the kept clause is the text between the last brace of either kind
                ' and the "}" that follows it. Example: "{\rtf1{\fonttbl{\f0 A;}}\pard
                ' Bonjour\par}" keeps "\pard Bonjour\par".
                Case "{"

                    lPrecClause = ""
                    lAnciennesClauses = ""

                Case "}"

                    lPrecClause = lAnciennesClauses
                    lAnciennesClauses = ""

                Case Else

                    lAnciennesClauses = lAnciennesClauses & lLieCar

            End Select

        Next

        ' Text with no closing brace, such as a plain "Bonjour", is kept from its last brace or,
        ' with no braces, whole.
        If Len(lPrecClause) = 0 Then
            lPrecClause = lAnciennesClauses
        End If

        lReelleClause = ""
        For i = 1 To Len(lPrecClause)
            lLieCar = Mid(lPrecClause, i, 1)
            Select Case lLieCar

                ' A new backslash ends the pending control word, which is emitted only if
                ' RTF_ConserverTag accepts it. The backslash then starts the next word either way.
                Case "\"

                    If Len(lReelleClause) = 0 Then

                        lReelleClause = lReelleClause & lLieCar

                    Else

                        If RTF_ConserverTag(lReelleClause, pIni) Then
                            ' A kept \pard is written as \ql.
                            If lReelleClause = "\pard" Then
                                lAP = lAP & "\ql"
                            Else
                                lAP = lAP & lReelleClause
                            End If
                            lReelleClause = "\"
                        Else
                            lReelleClause = lLieCar
                        End If

                    End If

                ' A space ends a control word. The space itself is always written, even when the
                ' word is dropped. Example: "\lang1036 Hi" gives " Hi".
                Case " "

                    If Len(lReelleClause) = 0 Then
                        lAP = lAP & lLieCar
                    Else
                        If RTF_ConserverTag(lReelleClause, pIni) Then
                            lAP = lAP & lReelleClause
                        End If
                        lAP = lAP & " "
                        lReelleClause = ""
                    End If

                Case Else

                    If Len(lReelleClause) = 0 Then
                        lAP = lAP & lLieCar
                    Else
                        ' For a hex escape, the one character after "\'" is emitted with it and
                        ' the word closes. The second hex digit is then copied as text, so "\'e9"
                        ' passes through unchanged.
                        If Microsoft.VisualBasic.Left(lReelleClause, 2) = "\'" Then
                            lAP = lAP & lReelleClause & lLieCar
                            lReelleClause = ""
                        Else
                            lReelleClause = lReelleClause & lLieCar
                        End If
                    End If

            End Select
        Next

        ' A control word still pending when the clause ends is never emitted.
        Return "{" & lAP & "}" 'protege ben

    End Function

    ''' <summary>
    ''' Decides whether a control word from a replacement is kept: only formatting words on a fixed
    ''' list pass.
    ''' </summary>
    Function RTF_ConserverTag(ByRef tag_ec As String, ByRef pIni As String) As Boolean

        ' Alignment words \ql, \qc, \qr and \pard pass only when Alignement in the RTFmixer
        ' section is nonzero; a missing key defaults to 1.
        If DeclareCS32.GetPrivateProfileInt("RTFmixer", "Alignement", 1, pIni) Then
            If tag_ec = "\ql" Or tag_ec = "\qc" Or tag_ec = "\pard" Or tag_ec = "\qr" Then
                Return True
            End If
        End If
        ' Accepts color (\cf, \cb, \highlight), font (\f plus digit), size (\fs), bold, italic,
        ' underline, hex escapes and words starting with \par other than \pard. Example: "\par"
        ' passes because its fifth character onward is empty, while "\pard" is rejected.
        If Microsoft.VisualBasic.Left(tag_ec, 3) = "\cf" Or Microsoft.VisualBasic.Left(tag_ec, 3) = "\cb" Or Microsoft.VisualBasic.Left(tag_ec, 3) = "\fs" Or Microsoft.VisualBasic.Left(tag_ec, 2) = "\'" Or tag_ec = "\i" Or tag_ec = "\b" Or tag_ec = "\ul" Or tag_ec = "\ulnone" Or (Microsoft.VisualBasic.Left(tag_ec, 2) = "\b" And Mid(tag_ec, 3, 1) >= "0" And Mid(tag_ec, 3, 1) <= "9") Or Microsoft.VisualBasic.Left(tag_ec, 10) = "\highlight" Or (Microsoft.VisualBasic.Left(tag_ec, 2) = "\i" And Mid(tag_ec, 3, 1) >= "0" And Mid(tag_ec, 3, 1) <= "9") Or (Microsoft.VisualBasic.Left(tag_ec, 2) = "\f" And Mid(tag_ec, 3, 1) >= "0" And Mid(tag_ec, 3, 1) <= "9") Or (Microsoft.VisualBasic.Left(tag_ec, 4) = "\par" And Mid(tag_ec, 5) <> "d") Then
            Return True
        End If
        Return False

    End Function

End Module
