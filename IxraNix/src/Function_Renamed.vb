' Gathers shared helpers for the application: building the text a Code 128 barcode font draws,
' adjusting and contrasting colours, showing a patient's paid-versus-due balance on
' Formcptabilisation, loading flash templates into a combo box and a RichTextBox, reading
' link-like text under the mouse, and adapting accented text for SQL LIKE searches. The database
' helpers read through the DAO handles mydb and mydbc with dbOptions and rely on the current
' patient held in identgene. loadcomboflash fills a combo with ValueDescriptionPair items, and
' loadRTBflash later uses the selected item's Value to pick the template row, so the combo must be
' filled and an item selected first. The accent functions share the pasprepasqlaccents switch read
' from Filenameini, except EnTeteSQLaccents, which always applies.
Imports vb = Microsoft.VisualBasic
Imports System.ServiceModel
Imports System.Drawing
Partial Module Function_Renamed
    Public cheminImpressionPdfTemporaire As String
    ''' <summary>
    ''' Builds the character string a Code 128 barcode font draws for chaine: a start character,
    ''' data switched between set B (characters one by one) and set C (digit pairs), a mod-103 check
    ''' character and a stop character. Returns "" for empty input or for any character outside
    ''' 32–126 other than 203.
    ''' </summary>
    Public Function Code128(chaine As String) As String


        Dim texte As String
        Dim somme As Integer
        Dim codeAB As Boolean
        Dim pos As Integer
        Dim CARAC As Short
        Dim i As Integer
        Dim c As Short


        Code128 = ""
        If Len(chaine) <= 0 Then Exit Function


        'Controle que c'est ok
        For i = 1 To Len(chaine)
            pos = Asc(Mid$(chaine, i, 1))
            If Not ((pos >= 32 And pos <= 126) Or pos = 203) Then
                ' Setting i to 0 marks invalid input; when every character passes, the For leaves
                ' i at Len+1, so the test after the loop tells the two cases apart.
                i = 0
                Exit For
            End If
        Next i

        texte = ""
        codeAB = True
        If i <= 0 Then Exit Function
        i = 1
        While i <= Len(chaine)
            If codeAB = True Then 'Calcul du CODE A ou B
                ' A switch to set C needs a run of 4 digits at the start or when exactly four
                ' characters remain (i+3 = Len), and 6 digits elsewhere; c counts down to -1 only
                ' if every character from i to i+c is a digit. If the run would pass the end, the
                ' check is skipped and c stays non-negative, so set B is kept.
                c = CShort(IIf(i = 1 Or i + 3 = Len(chaine), 4, 6))
                c = c - 1

                If i + c <= Len(chaine) Then
                    While c >= 0
                        If Asc(Mid$(chaine, i + c, 1)) < 48 Or Asc(Mid$(chaine, i + c, 1)) > 57 Then GoTo SortieGEstioncar
                        c = c - 1
                    End While
                End If

SortieGEstioncar:
                If c < 0 Then 'Calcul du CODE C
                    ' At position 1 the string opens with the set C start character; later in the
                    ' string a switch-to-C character is appended instead.
                    If i = 1 Then texte = Chr(210) Else texte = texte & Chr(204)
                    codeAB = False
                Else
                    ' At position 1 texte is still empty, so assigning the set B start character
                    ' is enough.
                    If i = 1 Then texte = Chr(209)
                End If
            End If

            If codeAB = False Then  'calcul du code C
                ' Set C needs two digits at i and i+1; an odd trailing digit or a non-digit
                ' appends the switch back to set B, and that character is then emitted as a plain
                ' one below. Example "12345": start C, pairs 12 and 34, switch to B, then "5".
                c = 2
                c = c - 1

                If i + c <= Len(chaine) Then

                    While c >= 0
                        If Asc(Mid$(chaine, i + c, 1)) < 48 Or Asc(Mid$(chaine, i + c, 1)) > 57 Then GoTo SortieGEstionCodeC
                        c = c - 1
                    End While
                End If

SortieGEstionCodeC:
                If c < 0 Then
                    CARAC = CShort(Val(Mid$(chaine, i, 2)))
                    ' A pair value of 0–94 becomes character 32–126 and 95–99 becomes 200–204; the
                    ' checksum loop undoes exactly this mapping.
                    CARAC = CShort(IIf(CARAC < 95, CARAC + 32, CARAC + 105))
                    texte = texte & Chr(CARAC)
                    i = i + 2
                Else
                    texte = texte & Chr(205)
                    codeAB = True
                End If
            End If

            If codeAB = True Then
                texte = texte & Mid$(chaine, i, 1)
                i = i + 1
            End If
        End While

        'Calcul de la somme
        For i = 1 To Len(texte)
            CARAC = CShort(Asc(Mid$(texte, i, 1)))
            ' Reverses the mapping to get each symbol value. The first character counts with
            ' weight 1 (its value is loaded, then 0 times it is added), later ones with weight
            ' i-1. For "1234", texte is start C, "," (12+32) and "B" (34+32); values 105, 12 and
            ' 34 give 105 mod 103 = 2, then 2+12 = 14, then 14+2*34 = 82, so the check character
            ' is Chr(114), "r", followed by the stop.
            CARAC = CShort(IIf(CARAC < 127, CARAC - 32, CARAC - 105))
            If i = 1 Then
                somme = CARAC
            End If
            somme = (somme + ((i - 1) * CARAC)) Mod 103
        Next i

        somme = CInt(IIf(somme < 95, somme + 32, somme + 105))

        texte = texte & Chr(somme) & Chr(211)
        Code128 = texte
    End Function
    ''' <summary>
    ''' A string starting with "&amp;H8" is treated as a system colour, and its last seven
    ''' characters, read as hexadecimal, go to GetSysColor. Any other string is parsed by Val.
    ''' </summary>
    Public Function check_GetSysColor(lcolor As String) As Integer
        If vb.Left(lcolor, 3) = "&H8" Then
            check_GetSysColor = GetSysColor(Val("&H" & vb.Right(lcolor, 7)))


        Else
            check_GetSysColor = Val(lcolor)
        End If
    End Function
    ''' <summary>
    ''' Lightens or darkens a colour by vtaux of the full 255 range, keeping alpha, and chooses the
    ''' direction from the sum of the red, green and blue channels.
    ''' </summary>
    Public Function Modif_teinte_Color(lcolor As Color, Optional vtaux As Double = 0.25) As Color


        Dim l_bleu As Integer
        Dim l_vert As Integer
        Dim l_rouge As Integer
        Dim l_alpha As Integer

        Dim l_cumul As Integer

        ' ---  Modification d'une couleur, plus clair ou plus foncé


        With lcolor
            l_vert = .G
            l_bleu = .B
            l_rouge = .R
            l_alpha = .A

        End With

        l_cumul = l_rouge + l_vert + l_bleu
        ' A sum of exactly 255 gets twice the rate, so with the default 0.25 each channel gains
        ' 127.5: (255,0,0) becomes (255,128,128). Sums above 382, more than half of 765, are
        ' darkened by 63.75; any other sum is lightened, e.g. (100,100,100) becomes (164,164,164).
        ' Double results are rounded when stored in the Integer variables.
        Select Case l_cumul
            Case 255
                vtaux = vtaux * 2
                l_rouge = Math.Min(255, l_rouge + 255 * vtaux)
                l_vert = Math.Min(255, l_vert + 255 * vtaux)
                l_bleu = Math.Min(255, l_bleu + 255 * vtaux)
            Case Is > 382
                ' Math.Min only caps at 255; a result below zero is turned positive by Math.Abs,
                ' so a channel of 40 darkened by 63.75 gives -23.75 and ends as 24.
                l_rouge = Math.Abs(Math.Min(255, l_rouge - 255 * vtaux))
                l_vert = Math.Abs(Math.Min(255, l_vert - 255 * vtaux))
                l_bleu = Math.Abs(Math.Min(255, l_bleu - 255 * vtaux))
            Case Else
                l_rouge = Math.Min(255, l_rouge + 255 * vtaux)
                l_vert = Math.Min(255, l_vert + 255 * vtaux)
                l_bleu = Math.Min(255, l_bleu + 255 * vtaux)
        End Select
        Return (Color.FromArgb(l_alpha, l_rouge, l_vert, l_bleu))
    End Function
    ''' <summary>
    ''' Returns a colour that stands out against Couleur, an RGB integer with red in the low byte:
    ''' the inverse of each channel, or black or white when the colour is close to mid grey.
    ''' </summary>
    Public Function Negatif(Couleur As Integer, Optional limite As Short = 50) As Integer


        Dim sCouleur As String
        Dim Rouge As Object
        Dim Vert As Object
        Dim Bleu As Short

        ' ---  Écrit la valeur RGB de la couleur spécifiée
        sCouleur = vb.Right("000000" & Conversion.Hex(Couleur), 6)
        ' Once the hex text is padded to six digits, digits 5–6 hold the low byte (red), 3–4 green
        ' and 1–2 blue.
        Rouge = CShort("&H" & vb.Mid(sCouleur, 5, 2))
        Vert = CShort("&H" & vb.Mid(sCouleur, 3, 2))
        Bleu = CShort("&H" & vb.Mid(sCouleur, 1, 2))
        ' The summed distance of the channels from 127 measures how far the colour is from grey;
        ' only above limite (default 50) is the inverse used. Otherwise (140,140,140), at distance
        ' 39 and sum 420 above 384, gives 16777215 (all channels 255), while (120,120,120), sum
        ' 360, gives 0.
        If Math.Abs(127 - Rouge) + Math.Abs(127 - Vert) + Math.Abs(127 - Bleu) > limite Then
            Negatif = RGB(255 - Rouge, 255 - Vert, 255 - Bleu)
        Else
            Negatif = CInt(IIf(384 - Rouge - Vert - Bleu < 0, 16777215, 0))
        End If
    End Function
    ''' <summary>
    ''' Shows on Formcptabilisation the balance between what the current patient (identgene) has
    ''' paid and what is due for the payer typed in Text9, using two aggregate queries on PAIEMENT
    ''' that share one FROM/GROUP BY/HAVING tail. The labels start blanked and hidden and stay that
    ''' way when either query is empty or the balance is zero.
    ''' </summary>
    Public Sub calculpassifcompta(l_euro As Boolean)


        Dim msg1 As Object


        Dim vttextMD As String
        Dim vtClass As String
        Dim vttextMDE As String
        Dim montant As Double


        Formcptabilisation.Label3.Text = ""
        Formcptabilisation.Label17.Text = ""
        Formcptabilisation.Label18.Visible = False
        Formcptabilisation.Label17.Visible = False
        Formcptabilisation.Label2.Visible = False
        Formcptabilisation.Label3.Visible = False
        Formcptabilisation.Label4.Visible = False

        Formcptabilisation.TextMDE.ForeColor = Formcptabilisation.TextMTE.ForeColor
        Formcptabilisation.TextMD.ForeColor = Formcptabilisation.TextMTE.ForeColor
        Formcptabilisation.Label2.Text = Formcptabilisation.Option_f_e(0).Text
        Formcptabilisation.Label4.Text = Formcptabilisation.Option_f_e(1).Text
        vttextMD = "SELECT  DISTINCTROW PAIEMENT.identPATIENT, PAIEMENT.devise, PAIEMENT.PAYEUR, Sum(PAIEMENT.Montantpaye) AS SommeDeMontantpaye"
        vttextMDE = "SELECT  DISTINCTROW PAIEMENT.identPATIENT, PAIEMENT.devise, PAIEMENT.PAYEUR, Sum(PAIEMENT.Montantdu) AS SommeDeMontantdu"
        vtClass = " FROM PAIEMENT"

        vtClass = vtClass & " GROUP BY PAIEMENT.identPATIENT, PAIEMENT.devise, PAIEMENT.PAYEUR"

        ' Double quotes in the patient and payer values are doubled so the values stay inside the
        ' double-quoted Jet literals.
        vtClass = vtClass & " HAVING  ((PAIEMENT.identPATIENT = """ & Replace(identgene, """", """""") & """)"

        ' With l_euro only currency 'E' rows are summed; without it, one group per currency can
        ' come back, and only the current first row of each recordset is read below.
        If l_euro = True Then
            vtClass = vtClass & " and (PAIEMENT.devise) = 'E'"
        End If

        vtClass = vtClass & " And  (PAIEMENT.PAYEUR = """ & Replace(Formcptabilisation.Text9.Text, """", """""") & """))"

        vtClass = vtClass & " WITH OWNERACCESS OPTION;"
        Msg = vttextMD & vtClass
        Dim dbrecs1 As DAO.Recordset = mydbc.OpenRecordset(Msg, DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)

        If dbrecs1.BOF And dbrecs1.EOF Then
            dbrecs1.Close()
            Exit Sub
        End If

        Msg = vttextMDE & vtClass

        Dim dbrecs2 As DAO.Recordset = mydbc.OpenRecordset(Msg, DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)
        If dbrecs2.BOF And dbrecs2.EOF Then
            dbrecs1.Close()
            dbrecs2.Close()
            Exit Sub
        End If

        ' If either sum is Null, montant stays 0 and the procedure leaves at the sign test.
        If Not IsDBNull(dbrecs1.Fields("SommeDeMontantpaye").Value) And Not IsDBNull(dbrecs2.Fields("SommeDeMontantdu").Value) Then
            montant = dbrecs1.Fields("SommeDeMontantpaye").Value - dbrecs2.Fields("SommeDeMontantdu").Value
        End If

        dbrecs1.Close()
        dbrecs2.Close()

        '+ = PAYE PAR LE PATIENT      
        Select Case Math.Sign(montant)
            Case 0
                Exit Sub
            Case 1
                Formcptabilisation.Label3.ForeColor = ColorTranslator.FromOle(&HC00000)
                Formcptabilisation.Label17.ForeColor = ColorTranslator.FromOle(&HC00000)
            Case -1
                Formcptabilisation.Label3.ForeColor = ColorTranslator.FromOle(&HFF)
                Formcptabilisation.Label17.ForeColor = ColorTranslator.FromOle(&HFF)
        End Select
        Dim txt As Double
        Dim txt1 As Double
        Formcptabilisation.Label18.Visible = True
        Formcptabilisation.Label3.Visible = True
        Formcptabilisation.Label4.Visible = True
        ' Label3 was set to "" on entry, so txt1 is 0 here and Label3 ends up holding montant
        ' itself; the same holds for Label17 below, which receives eurofranc of the balance.
        If Formcptabilisation.Label3.Text = "" Then
            txt1 = 0
        Else
            txt1 = Formcptabilisation.Label3.Text
        End If


        txt = montant
        Formcptabilisation.Label3.Text = txt1 + txt
        If Formcptabilisation.Label17.Text = "" Then
            txt1 = 0
        Else

            msg1 = Formcptabilisation.Label3.Text
        End If
        Formcptabilisation.Label17.Text = txt1 + eurofranc(txt)
        Formcptabilisation.l_textMD = 0
        Formcptabilisation.l_textMDE = 0
        Formcptabilisation.TextMD.Text = 0
        Formcptabilisation.TextMD.Tag = 0
        Formcptabilisation.TextMDE.Text = 0
        Formcptabilisation.TextMDE.Tag = 0

        ' After the reset to 0, TextMDE is reloaded with the balance written with fixed decimals
        ' by the "F" format.
        Formcptabilisation.TextMDE.Text = CDbl(Formcptabilisation.Label3.Text).ToString("F")
        Formcptabilisation.TextMDE.ForeColor = Formcptabilisation.Label3.ForeColor
        Formcptabilisation.TextMD.ForeColor = Formcptabilisation.Label3.ForeColor
        If Formcptabilisation.textMT.Visible Then
            Formcptabilisation.Label17.Visible = True
            Formcptabilisation.Label2.Visible = True
        End If
        ' Keeps Label4 two pixels to the right of Label3, whose width can change with the new
        ' text.
        Formcptabilisation.Label4.Left = Formcptabilisation.Label3.Left + Formcptabilisation.Label3.Width + 2
    End Sub
    ''' <summary>
    ''' Appends one ValueDescriptionPair per row of the vtb_flashtype table (identflash as value,
    ''' nom as text), sorted by name, and shows the name whose identflash equals l_ident, or empty
    ''' text when none matches (as with the default 0). Does nothing without read rights on
    ''' "FormFlash"; items already in the combo are kept.
    ''' </summary>
    Public Sub loadcomboflash(ByRef l_combo As ComboBox, Optional ByVal l_ident As Integer = 0)

        If controle_droit("FormFlash", "Lecture") = False Then Exit Sub


        Dim i As Short
        Dim vttxt As String
        vttxt = ""
        Cursor.Current = Cursors.WaitCursor
        Dim dbrecs As DAO.Recordset = mydb.OpenRecordset("select * from " & vtb_flashtype & " order by nom", DAO.RecordsetTypeEnum.dbOpenSnapshot, dbOptions)
        With dbrecs

            If Not (.BOF And .EOF) Then


                .MoveFirst()
                Do While Not .EOF
                    l_combo.Items.Add(New ValueDescriptionPair((Trim(CStr(.Fields("identflash").Value))), Trim(CStr(.Fields("nom").Value))))
                    ' identflash is trimmed and compared as a number with l_ident.
                    If l_ident = CDbl(Trim(CStr(.Fields("identflash").Value))) Then
                        vttxt = CStr(.Fields("nom").Value)
                    End If
                    i = i + 1
                    .MoveNext()
                Loop

            End If
        End With


        l_combo.Text = vttxt
        Cursor.Current = Cursors.Default
    End Sub
    ''' <summary>
    ''' Loads the RTF template of the selected combo item into l_RTB: copies the file named in
    ''' NomFichier to a per-workstation file, runs rereplace_rtf on it with the patient and the
    ''' active MDI child's name, then loads the result. Nothing happens without a selection.
    ''' </summary>
    Public Sub loadRTBflash(ByRef l_combo As ComboBox, ByRef l_RTB As RichTextBox, Optional ByVal l_visible As Boolean = False)
        If l_combo.SelectedIndex < 0 Then Exit Sub
        Dim l_fich(1) As String
        Dim l_nomfich As String



        l_RTB.Text = ""
        Cursor.Current = Cursors.WaitCursor


        ' The identifier is appended unquoted, so the LIKE compares against the numeric value held
        ' by the pair.
        Dim dbrecs As DAO.Recordset = mydb.OpenRecordset("select * from " & vtb_flashtype & " where identflash like " & CType(l_combo.SelectedItem, ValueDescriptionPair).Value, DAO.RecordsetTypeEnum.dbOpenSnapshot, dbOptions)
        With dbrecs
            If Not (.BOF And .EOF) Then
                l_nomfich = Trim(CStr(.Fields("NomFichier").Value))
                ' A missing template is reported before the error handler is armed and ends the
                ' procedure.
                If Dir(l_nomfich) = "" Then
                    MsgBox("Fichier ' " & l_nomfich & " ' introuvable, visualisation impossible avec ce modèle.", vbCritical, "Attention")
                    Cursor.Current = Cursors.Default
                    Exit Sub
                End If
                ' The working copy's name combines varpathmod and varposte, so each workstation
                ' writes to its own file.
                l_fich(1) = Trim(varpathmod & "c" & varposte & "flash.rtf")


                ' From here any runtime error jumps to MsgErr, including errors from FileCopy,
                ' rereplace_rtf, LoadFile and colorLinkRTF.
                On Error GoTo MsgErr


                FileCopy(l_nomfich, l_fich(1))
                rereplace_rtf(l_nomfich, l_fich(1), If(g_option_prescription, 1, 0), 0, 0, Val(identgene), My.Forms.MDIForm1.ActiveMdiChild.Name)

                If Dir(l_fich(1)) <> "" Then
                    l_RTB.LoadFile(l_fich(1))
                End If
            End If
        End With

        dbrecs.Close()


        If g_viewlink Then
            Cursor.Current = Cursors.WaitCursor
            colorLinkRTF(l_RTB)
        End If

        l_RTB.SelectionStart = 0
        Cursor.Current = Cursors.Default
        Exit Sub
MsgErr:
        l_RTB.Visible = True
        ' These three numbers leave silently without resetting the cursor; any other error shows
        ' the template name and the error number.
        If Err.Number = 384 Or Err.Number = 424 Or Err.Number = 70 Then '384 interdiction de changer de place ; 424 Objet attendu ; 70 permission refusée
            Exit Sub
        End If

        MsgBox("Impossible de lancer la visualisation du résumé," & vbCr & vbCr & "Vérifiez si le fichier " & l_nomfich & " n'est pas déja ouvert .", vbCritical, "Attention erreur :" & CStr(Err.Number))
        Cursor.Current = Cursors.Default


    End Sub
    ''' <summary>
    ''' Finds the text between "&lt;" and "&gt;" around the point x, y in RtfBox and classifies it
    ''' in a ResultConstant as a web link, mailto, file link (LIEN:, OBJET:), e-prescription number,
    ''' or any other text with "@" taken as e-mail. URL stays "" when no bracketed text is found,
    ''' and errors are ignored through On Error Resume Next.
    ''' </summary>
    Public Function IsLink(x As Single, y As Single, RtfBox As RichTextBox) As ResultConstant

        Dim pt As POINTAPI

        Dim l_pointeur As Integer
        Dim Start1 As Integer
        Dim stoper As Integer

        Dim l_endlink As Integer
        Dim l_startlink As Integer

        Dim msg As String
        ' **************************************************
        ' *             Fonction : IsLink                  *
        ' **************************************************
        ' **************************************************
        ' ** Facade : x, y (coord. du pointeur de la souris)
        ' ** Retourne un tableau de 2 variables :
        ' **         1=True/False et un lien Web, ou une
        ' **                           adresse email.
        ' **         2= Le lien Web,, ou mailto.
        ' **************************************************

        On Error Resume Next ' En cas d'erreur -> sortie de la fonction

        ' *** Initialise la fonction à vide, à Faux pour "pas de lien trouvé" ***
        IsLink.URL = ""

        If RtfBox.Text = "" Then Exit Function

        pt = New POINTAPI

        msg = ""

        pt.x = CInt(x)
        pt.y = CInt(y)

        ' The index from GetCharIndexFromPosition is used directly as a 1-based Mid position. The
        ' backward scan covers at most 256 characters; a tab or line feed met before any "<" means
        ' no link, and reaching position 0 leaves l_startlink at 0.
        Start1 = RtfBox.GetCharIndexFromPosition(New Point(x, y))
        l_pointeur = Start1
        For stoper = 0 To 255
            If l_pointeur = 0 Then Exit For
            Select Case Mid(RtfBox.Text, l_pointeur, 1)
                Case "<"
                    l_startlink = l_pointeur
                    Exit For
                Case vbTab, vbLf, vbCrLf
                    Exit Function
            End Select
            l_pointeur = l_pointeur - 1
        Next

        l_pointeur = Start1
        ' The forward scan looks for ">" within 256 characters; reaching the last character
        ' without one sets l_endlink one past the end, so the text runs to the end. If Start1 is
        ' 0, both scans stop at once and msg stays empty.
        For stoper = 0 To 255
            If l_pointeur = 0 Then Exit For
            If l_pointeur = Len(RtfBox.Text) And Mid(RtfBox.Text, l_pointeur, 1) <> ">" Then
                l_endlink = l_pointeur + 1
                Exit For
            End If
            Select Case Mid(RtfBox.Text, l_pointeur, 1)
                Case ">"
                    l_endlink = l_pointeur
                    Exit For
                Case vbTab, vbLf, vbCrLf
                    Exit Function
            End Select
            l_pointeur = l_pointeur + 1
        Next

        If l_endlink > 0 Then
            ' The length l_endlink - l_startlink - 1 keeps only the characters between the
            ' brackets.
            msg = Mid$(RtfBox.Text, l_startlink + 1, l_endlink - (l_startlink + 1))
        End If

        ' *** Test si l'adresse Web est vide -> sortie de la fonction ***
        If msg = "" Then Exit Function '-- Sortie à vide

        ' *** Test si la chaine tapée dans le RTB est un site www ***
        If UCase(msg) Like "*HTTP://*" Or UCase(msg) Like "*WWW.*" Then
            '-- Alors Là On l'a trouvé ;-)
            IsLink.EstUnLiens = True
            ' The tests run in this order, so text containing http or www counts as a web link
            ' even if it also holds MAILTO: or "@".
            IsLink.URL = msg
        ElseIf UCase(msg) Like "*MAILTO:*" Then
            IsLink.EstUnLiens = True
            IsLink.Email = True
            ' Right drops as many characters as the keyword has (7 for MAILTO:, 5 for LIEN:, 6 for
            ' OBJET:, 21 for "Numéro Eprescription:"), so the URL is exact only when msg starts
            ' with the keyword, although the Like tests match it anywhere.
            IsLink.URL = Right(msg, Len(msg) - 7) '<- recup l'adresse Web
        ElseIf UCase(msg) Like "*LIEN:*" Then
            IsLink.EstUnFichier = True
            IsLink.EstUnLiens = True
            IsLink.URL = Right(msg, Len(msg) - 5) '<- recup l'adresse Web
        ElseIf UCase(msg) Like "*OBJET:*" Then
            IsLink.EstUnFichier = True
            IsLink.EstUnLiens = True
            IsLink.URL = Right(msg, Len(msg) - 6) '<- recup l'adresse Web
        ElseIf msg Like "*Numéro Eprescription:*" Then
            ' Unlike the others, this test is case-sensitive; it also clears IsSuspect.
            IsLink.Eprescription = True
            IsSuspect = False
            IsLink.URL = Trim(Right(msg, Len(msg) - 21)) '<- recup l'adresse Web

        ElseIf UCase(msg) Like "*@*" Then
            ' Reached only when no keyword matched, so any other bracketed text holding "@" is
            ' kept whole as an e-mail address.
            IsLink.EstUnLiens = True
            IsLink.Email = True
            IsLink.URL = msg
        End If

    End Function
    ''' <summary>
    ''' Unlike the PrepaSQLaccents functions, this runs whatever the ini switch says, and it also
    ''' folds upper-case letters.
    ''' </summary>
    Public Function EnTeteSQLaccents(l_str As String) As String

        ' -****************************************************-
        ' -   Fonction : EnTeteSQLaccents           
        ' -****************************************************-
        ' -  remplace les caractères accentués par leurs équivalents sans accent pour la création de recherche SQL
        ' -***************************************************-

        EnTeteSQLaccents = l_str
        EnTeteSQLaccents = replacecaractère(EnTeteSQLaccents, "é", "e")
        EnTeteSQLaccents = replacecaractère(EnTeteSQLaccents, "è", "e")
        EnTeteSQLaccents = replacecaractère(EnTeteSQLaccents, "ê", "e")
        EnTeteSQLaccents = replacecaractère(EnTeteSQLaccents, "ë", "e")
        EnTeteSQLaccents = replacecaractère(EnTeteSQLaccents, "ç", "c")
        EnTeteSQLaccents = replacecaractère(EnTeteSQLaccents, "É", "E")
        EnTeteSQLaccents = replacecaractère(EnTeteSQLaccents, "È", "E")
        EnTeteSQLaccents = replacecaractère(EnTeteSQLaccents, "Ê", "E")
        EnTeteSQLaccents = replacecaractère(EnTeteSQLaccents, "Ë", "E")
        EnTeteSQLaccents = replacecaractère(EnTeteSQLaccents, "Ç", "C")

    End Function
    ''' <summary>
    ''' Turns each lower-case e and c into the Access LIKE character lists [eéèêë] and [cç], so a
    ''' LIKE pattern built from the result matches accented spellings. A non-zero pasprepasqlaccents
    ''' key in the [dossier] section of Filenameini disables it; GetPrivateProfileInt returns the
    ''' default 0 when the key is absent. Accented letters already in l_str are left as they are.
    ''' </summary>
    Public Function PrepaSQLaccents(l_str As String) As String

        ' -****************************************************-
        ' -   Fonction : PrepaSQLaccents           
        ' -****************************************************-

        PrepaSQLaccents = l_str
        If GetPrivateProfileInt("dossier", "pasprepasqlaccents", 0, Filenameini) = 0 Then
            PrepaSQLaccents = replacecaractère(PrepaSQLaccents, "e", "[eéèêë]")
            PrepaSQLaccents = replacecaractère(PrepaSQLaccents, "c", "[cç]")
        End If

    End Function
    ''' <summary>
    ''' Folds lower-case accented e and ç to plain letters under the same ini switch as
    ''' PrepaSQLaccents; upper-case accented letters are left unchanged.
    ''' </summary>
    Public Function PrepaSQLaccents_INV(l_str As String) As String

        ' -****************************************************-
        ' -   Fonction : PrepaSQLaccents_INV           
        ' -****************************************************-
        ' -  remplace les caractères accentués par leurs équivalents sans accent pour la création de recherche SQL
        ' -***************************************************-
        Dim L_retour As String

        L_retour = l_str


        If GetPrivateProfileInt("dossier", "pasprepasqlaccents", 0, Filenameini) = 0 Then

            L_retour = replacecaractère(L_retour, "é", "e")
            L_retour = replacecaractère(L_retour, "è", "e")
            L_retour = replacecaractère(L_retour, "ê", "e")
            L_retour = replacecaractère(L_retour, "ë", "e")
            L_retour = replacecaractère(L_retour, "ç", "c")

        End If
        PrepaSQLaccents_INV = L_retour

    End Function
    ''' <summary>
    ''' Combines both steps: accented e and ç are first folded to plain letters, then expanded into
    ''' the LIKE lists, so "Hélène" becomes "H[eéèêë]l[eéèêë]n[eéèêë]" whichever accents were typed.
    ''' </summary>
    Public Function PrepaSQLaccents_comp(l_str As String) As String

        ' -****************************************************-
        ' -   Fonction : PrepaSQLaccents_comp           
        ' -****************************************************-
        Dim L_retour As String

        L_retour = l_str


        If GetPrivateProfileInt("dossier", "pasprepasqlaccents", 0, Filenameini) = 0 Then

            L_retour = replacecaractère(L_retour, "é", "e")
            L_retour = replacecaractère(L_retour, "è", "e")
            L_retour = replacecaractère(L_retour, "ê", "e")
            L_retour = replacecaractère(L_retour, "ë", "e")
            ' The folding must come first; run after the expansion, it would turn the list into
            ' [eeeee].
            L_retour = replacecaractère(L_retour, "e", "[eéèêë]")
            L_retour = replacecaractère(L_retour, "ç", "c")
            ' Likewise ç is folded before c becomes [cç], so the ç inside the list is not touched.
            L_retour = replacecaractère(L_retour, "c", "[cç]")

        End If
        PrepaSQLaccents_comp = L_retour

    End Function

End Module
