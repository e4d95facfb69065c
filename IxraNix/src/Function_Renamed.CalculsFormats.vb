' Shared helpers for clinical calculations, date intervals, string cleanup, an Ag7 database lookup
' and shell file icons. DFG relies on formanum to normalise the creatinine text and on ecartdate
' for the age in whole years. CompteHonorairesParDefautAg7 opens its connection through
' OuvrirBaseAg7 and always releases it through FermerAg7. Both icon getters hand the shell handle
' to IconeCopiee, which copies it and then destroys it. The async loaders call the getters on a
' worker thread and marshal the result back to the control's thread.
Imports System.Runtime.InteropServices

Partial Module Function_Renamed

    ''' <summary>
    ''' Returns the rounded-up filtration estimate as text, or "" when any guard fails.
    ''' </summary>
    Function DFG(l_creat As String, l_poids As String, l_sexe As Boolean, l_dnaiss As String) As String

        Dim l_DA As Integer, l_kappa As Double, l_alpha As Double
        Dim l_sx As Double
        Dim l_gfr As Double

        DFG = ""
        ' The weight only has to be non-empty, and the birth date must parse as a date.
        If l_poids = "" Or l_creat = "" Or Not IsDate(l_dnaiss) Then Exit Function
        ' CInt rounds, so a creatinine such as "0,4" becomes 0 and also returns "". CDbl reads the
        ' comma from formanum using the current culture.
        If CInt(CDbl(formanum(l_creat))) <= 0 Then
            Exit Function
        End If
        ' Age in whole years as of today. If the birth date is in the future, ecartdate returns
        ' "", and on error it returns "/"; Val turns both into 0.
        l_DA = CStr(Val(ecartdate(Convert.ToDateTime(l_dnaiss).ToString("dd/MM/yyyy"), "", 1, 3)))

        ' True selects kappa 79.6, alpha -0.411 and factor 1. False selects 61.9, -0.329 and
        ' 1.018. Only the second kappa assignment in each branch counts.
        If l_sexe Then
            l_kappa = 1.23
            l_kappa = 79.6
            l_alpha = -0.411
            l_sx = 1
        Else
            l_kappa = 1.04
            l_kappa = 61.9
            l_alpha = -0.329
            l_sx = 1.018
        End If
        ' Creatinine is divided by kappa. The ratio below 1 is raised to alpha, the ratio above 1
        ' to -1.209, and the product is multiplied by 0.993^age. Example: 79.6, sex True, age 50
        ' gives 141 × 1 × 1 × 0.7038 ≈ 99.2, which the next line rounds up to 100.
        l_gfr = 141 * (Math.Min(CDbl(formanum(l_creat)) / l_kappa, 1)) ^ l_alpha * (Math.Max(CDbl(formanum(l_creat)) / l_kappa, 1)) ^ -1.209 * Math.Pow(0.993, (l_DA)) * l_sx
        l_gfr = Math.Ceiling(l_gfr)
        DFG = l_gfr

    End Function
    ''' <summary>
    ''' Takes a height in metres and returns cm − 100 − (cm − 150)/4 when l_sexe is True, or /2.5
    ''' when False, formatted with one decimal.
    ''' </summary>
    Function LORENTZ(l_taille As String, l_sexe As Boolean) As String

        '**************************************************************
        '                Calcule la taille relative                     *
        '**************************************************************
        Dim m_taille As String

        LORENTZ = ""

        m_taille = l_taille
        ' Val stops at a comma, so "0,75" gives 0 and the result stays "".
        If Val(l_taille) > 0 Then
            m_taille = formanum(m_taille)
            m_taille = m_taille * 100
            If l_sexe Then
                ' Example: 1.80 with True gives 180 − 100 − 30/4 = 72.5.
                LORENTZ = (m_taille - 100 - ((m_taille - 150) / 4)).ToString("00.0")
            Else
                LORENTZ = (m_taille - 100 - ((m_taille - 150) / 2.5)).ToString("00.0")
            End If
            ' A zero tenth is dropped by converting to an integer, so 1.65 with False (59.0)
            ' returns "59".
            If Right(LORENTZ, 1) = "0" Then
                LORENTZ = CInt(LORENTZ)
            End If
        End If
        Exit Function

    End Function
    ''' <summary>
    ''' True only when the value is not DBNull and its trimmed text is non-empty.
    ''' </summary>
    Function not_isnull_not_vide(l_in As Object) As Boolean

        '**************************************************************
        '                Test si l_in is not vide                     *
        '**************************************************************
        If IsDBNull(l_in) Then
            not_isnull_not_vide = False
            Exit Function
        Else
            If Trim(l_in) <> "" Then
                not_isnull_not_vide = True
            Else
                not_isnull_not_vide = False
                Exit Function
            End If
        End If
    End Function
    ''' <summary>
    ''' Replaces only the first character equal to cn with cc, so ("1.5.2", ".", ",") gives "1,5.2".
    ''' Trailing spaces are dropped because the loop stops at the RTrim length. The Int16 counter
    ''' limits the input to 32767 characters.
    ''' </summary>
    Public Function replacefirstcaractère(n As String, cn As String, cc As String) As String

        Dim nbcar As Int16
        Dim i As Int16
        Dim L_strout As String
        Dim l_first As Boolean

        replacefirstcaractère = ""
        L_strout = ""
        l_first = True
        nbcar = Len(RTrim(n))
        For i = 1 To nbcar
            If Mid(n, i, 1) = cn And l_first Then
                L_strout = L_strout & cc
                l_first = False
            Else
                L_strout = L_strout & Mid(n, i, 1)
            End If
        Next
        replacefirstcaractère = L_strout

    End Function

    Public Function ecartdate(D1 As String, d2 As String, varpara As Int16, vtype As Int16) As String

        '*******************************************************************************************
        '                                     Retourne un ecart de date
        '*******************************************************************************************
        'si vtype= 1 retourne le résultat en nombre d'annees
        'si vtype=3  retourne le resultat tout en nombre d'annees
        'si vtype=4  retourne le resultat en nombre de mois et de jours
        'sinon retourne le résultat en annees, mois et jours
        '*******************************************************************************************
        Dim anstxt1 As String, anstxt2 As String, Moistxt1 As String, Moistxt2 As String, Moistxtdef As String
        Dim j As Integer, m As Integer, A As Integer, jr As Integer

        ecartdate = ""
        ' Any conversion error jumps to fin and returns "/".
        On Error GoTo fin
        D1 = Convert.ToDateTime(D1).ToString("dd/MM/yyyy")
        If d2 = "" Then
            d2 = Now.ToString("dd/MM/yyyy")
        Else
            d2 = Convert.ToDateTime(d2).ToString("dd/MM/yyyy")

        End If

        ' An end date earlier than the start date returns "".
        If DateDiff(DateInterval.Day, CDate(Convert.ToDateTime(D1).ToString("dd/MM/yyyy")), CDate(Convert.ToDateTime(d2).ToString("dd/MM/yyyy"))) < 0 Then
            Exit Function
        End If

        ' Label pairs are picked by count: the first of each pair is used when the value is above
        ' 1, the second otherwise.
        If varpara = 1 Or vtype = 1 Then
            anstxt1 = espace(FlashScreen.ChargerRessource(122))
            anstxt2 = espace(FlashScreen.ChargerRessource(121))
        Else
            anstxt1 = espace(FlashScreen.ChargerRessource(123))
            anstxt2 = espace(FlashScreen.ChargerRessource(124))
        End If
        Moistxt1 = espace(FlashScreen.ChargerRessource(161))
        Moistxt2 = espace(FlashScreen.ChargerRessource(120))
        Moistxtdef = espace(FlashScreen.ChargerRessource(119))

        ' j is 1 when the end day is earlier in its month than the start day, meaning the last
        ' month is incomplete.
        j = IIf(DateAndTime.Day(CDate(d2)) < DateAndTime.Day(CDate(D1)), 1, 0)
        ' Years drop by one when the end month is earlier, or when it is the same month and j is
        ' 1.
        A = Year(CDate(d2)) - Year(CDate(D1)) - Interaction.Switch(Month(CDate(d2)) < Month(CDate(D1)), 1, Month(CDate(d2)) = Month(CDate(D1)), j, True, 0)
        m = (Month(CDate(d2)) - Month(CDate(D1)) - j + 12) Mod 12
        ' Borrowed days come from the length of the month before d2's month. Example: 15/03/2000
        ' to 10/01/2024 gives j=1, A=23, m=(1−3−1+12) mod 12=9, jr=10−15+31=26.
        jr = DateAndTime.Day(CDate(d2)) - DateAndTime.Day(CDate(D1)) + j * DateAndTime.Day(System.DateTime.FromOADate(DateSerial(Year(CDate(d2)), Month(CDate(d2)), 1).ToOADate - 1))

        Select Case vtype
            Case 1
                ecartdate = Trim(IIf(A > 0, A & IIf(A > 1, anstxt1, anstxt2), ""))
            Case 3
                ecartdate = Trim(A)
            Case 4
                ' In mode 4, years are folded into months and only months and days are shown.
                m = m + (12 * A)
                A = 0
                ' Days are shown when there are some, or when years and months are both zero, so
                ' identical dates give "0" with the singular day label.
                ecartdate = Trim(IIf(A > 0, A & IIf(A > 1, anstxt1, anstxt2) & " ", "") & IIf(m > 0, CStr(m) & Moistxt1 & " ", "") & IIf(jr > 0 Or A + m = 0, jr & IIf(jr > 1, Moistxt2, Moistxtdef), ""))
            Case Else
                ecartdate = Trim(IIf(A > 0, A & IIf(A > 1, anstxt1, anstxt2) & " ", "") & IIf(m > 0, CStr(m) & Moistxt1 & " ", "") & IIf(jr > 0 Or A + m = 0, jr & IIf(jr > 1, Moistxt2, Moistxtdef), ""))
        End Select
        Exit Function
fin:
        ecartdate = "/"
    End Function

    ''' <summary>
    ''' Keeps only digits and commas, and turns periods into commas. "-1.5 kg" gives "1,5", and
    ''' "1.2.3" gives "1,2,3".
    ''' </summary>
    Function formanum(Text As String) As String

        Dim i As Int16
        Dim nbcar As Int16
        Dim Text1 As String

        formanum = ""
        Text1 = ""
        nbcar = Len(Text)
        For i = 1 To nbcar
            Text1 = Mid(Text, i, 1)
            If Text1 = "." Then Text1 = ","
            If Text1 = "," Then
                formanum = formanum & Text1
            Else
                If IsNumeric(Text1) Then formanum = formanum & Text1
            End If
        Next i

    End Function
    ''' <summary>
    ''' Emits each character as \' followed by the hex of its Asc code without padding. "AB" gives
    ''' "\'41\'42", and a tab gives "\'9".
    ''' </summary>
    Function forma_code128(Text As String) As String

        Dim i As Int16
        Dim nbcar As Int16
        Dim Text1 As String
        Dim Text2 As String
        forma_code128 = ""
        Text1 = ""
        nbcar = Len(Text)
        Text2 = ""
        For i = 1 To nbcar
            Text1 = Mid(Text, i, 1)
            Text2 = Text2 + "\'" + Hex(Asc(Text1))
        Next
        forma_code128 = Text2

    End Function
    ''' <summary>
    ''' Replaces each double quote with a single quote and leaves everything else unchanged.
    ''' </summary>
    Function formastring(Text As String) As String

        Dim i As Int16
        Dim nbcar As Int16
        Dim Text1 As String

        formastring = ""
        Text1 = ""
        nbcar = Len(Text)
        For i = 1 To nbcar
            Text1 = Mid(Text, i, 1)
            If Text1 = """" Then Text1 = "'"
            formastring = formastring & Text1
        Next i

    End Function
    ''' <summary>
    ''' Removes every CR and LF without inserting a space, so "a" CR LF "b" gives "ab".
    ''' </summary>
    Function forma_sans_sautpage(Text As String) As String

        Dim i As Integer
        Dim nbcar As Integer
        Dim Text1 As String

        forma_sans_sautpage = ""
        Text1 = ""
        nbcar = Len(Text)
        For i = 1 To nbcar
            Text1 = Mid(Text, i, 1)
            If Text1 <> vbLf And Text1 <> vbCr Then
                forma_sans_sautpage = forma_sans_sautpage & Text1
            End If
        Next i

    End Function
    ''' <summary>
    ''' Reads the first agfsys row for VNC/NOMENC ordered by libelle. VALEUR "3" gives "7060"; any
    ''' other value, no row or any error keeps "7000".
    ''' </summary>
    Function CompteHonorairesParDefautAg7(Base As String) As String
        Dim lcode As Object
        Dim ldb_ag7 As ADODB.Connection
        Dim Rs As ADODB.Recordset
        Dim lcompteparDefaut As String

        On Error GoTo fin
        lcompteparDefaut = "7000"


        ldb_ag7 = New ADODB.Connection
        ldb_ag7 = OuvrirBaseAg7(Base)
        Rs = New ADODB.Recordset
        ' When OuvrirBaseAg7 fails it returns Nothing, and this line raises an error that lands on
        ' fin with the default value.
        If ldb_ag7.State Then
            Rs.Open("select * from agfsys where cle = 'VNC' and code = 'NOMENC' order by libelle", ldb_ag7)
            If Not Rs.EOF Then
                lcode = Rs.Fields("VALEUR").Value
                If (lcode = "1") Then
                    lcompteparDefaut = "7000"
                ElseIf (lcode = "2") Then
                    lcompteparDefaut = "7000"
                ElseIf (lcode = "3") Then
                    lcompteparDefaut = "7060"
                End If
            End If

        End If

' Reached on success as well as on error, so the recordset and connection are closed on every
' path.
fin:
        FermerAg7(Rs, ldb_ag7)
        Return lcompteparDefaut

    End Function

    ''' <summary>
    ''' Each close has its own Try, so a failure closing the recordset still lets the connection
    ''' close. State 0 means already closed.
    ''' </summary>
    Private Sub FermerAg7(ByVal Rs As ADODB.Recordset, ByVal db As ADODB.Connection)
        Try
            If Rs IsNot Nothing AndAlso Rs.State <> 0 Then Rs.Close()
        Catch
        End Try
        Try
            If db IsNot Nothing AndAlso db.State <> 0 Then db.Close()
        Catch
        End Try
    End Sub

    <DllImport("user32.dll", EntryPoint:="DestroyIcon")>
    Private Function LibererIcone(ByVal hIcon As IntPtr) As Boolean
    End Function

    ''' <summary>
    ''' Icon.FromHandle does not own the handle, so a managed clone is taken first and the shell
    ''' handle is destroyed only after the copy exists.
    ''' </summary>
    Private Function IconeCopiee(ByVal hIcon As IntPtr) As Icon
        Using ico As Icon = Icon.FromHandle(hIcon)
            IconeCopiee = CType(ico.Clone(), Icon)
        End Using
        LibererIcone(hIcon)
    End Function


    ''' <summary>
    ''' Opens the file path with the Jet OLE DB provider. If opening fails, the function returns
    ''' Nothing.
    ''' </summary>
    Function OuvrirBaseAg7(ByVal Base As String) As ADODB.Connection
        Dim db_ag7 As ADODB.Connection ' la base Ag7
        On Error GoTo fin
        db_ag7 = New ADODB.Connection
        db_ag7.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Base
        db_ag7.Open()

        Return db_ag7

fin:
        Exit Function

    End Function

    Function OuvrirBaseUserAg7(ByVal Base As String) As ADODB.Connection

        Dim db_ag7 As ADODB.Connection ' la base Ag7

        On Error GoTo fin
        db_ag7 = New ADODB.Connection
        db_ag7.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Base
        db_ag7.Open()

        Return db_ag7

fin:
        Exit Function

    End Function

    ''' <summary>
    ''' Rejects only empty text and the listed placeholders for midnight or the zero OLE date (30
    ''' Dec 1899, in both day orders). Any other text returns True without being parsed.
    ''' </summary>
    Function IsDateValid(ByVal ldate As String) As Boolean
        Try
            IsDateValid = False
            Select Case ldate
                Case "" : Exit Function
                Case "00:00:00" : Exit Function
                Case "00:00:00 AM" : Exit Function
                Case "12:00:00 AM" : Exit Function
                Case "12/30/1899" : Exit Function
                Case "30/12/1899" : Exit Function
                Case Else
                    IsDateValid = True
            End Select
        Catch ex As Exception
            Return False
        End Try


    End Function

    ''' <summary>
    ''' Large-icon variant. Any exception, including Icon.FromHandle refusing a zero handle, retries
    ''' with the Filenameini path.
    ''' </summary>
    Public Function GetLargeIcon(ByVal FilePath As String) As Icon
        Dim SHFI As New Declaration.SHFILEINFO()
        Dim nomfichierini As String
        ' The buffers are pre-sized to 260 and 80 characters for the display name and type name.
        SHFI.szDisplayName = New String(vbNullChar, 260)
        SHFI.szTypeName = New String(vbNullChar, 80)

        nomfichierini = FilePath
        nomfichierini = replace_chaine(nomfichierini, "\\", "\")
        Try
            ' &H100 requests an icon handle at the default large size.
            hImgLarge = ShGetFileInfo(nomfichierini, 0, SHFI, Marshal.SizeOf(SHFI), &H100)
            GetLargeIcon = IconeCopiee(SHFI.HIcon)
        Catch ex As Exception
            nomfichierini = Filenameini
            hImgLarge = ShGetFileInfo(nomfichierini, 0, SHFI, Marshal.SizeOf(SHFI), &H100)
            GetLargeIcon = IconeCopiee(SHFI.HIcon)
        End Try
    End Function

    ''' <summary>
    ''' Shows the "Kerr" image key at once, then swaps in the file's own small icon when a worker
    ''' thread has loaded it.
    ''' </summary>
    Public Sub chargeIconeListviewItem(ByVal FilePath As String, ByVal GridItem As ListViewItem, ByVal frm As Object)
        GridItem.ImageKey = "Kerr"

        If FilePath.Length > 0 Then
            Task.Run(Sub()
                         Dim icone As Icon = GetSmallIcon(FilePath)
                         If icone IsNot Nothing Then
                             ' frm must be a Control; Invoke moves the image-list update onto its
                             ' UI thread.
                             CType(frm, Control).Invoke(New MethodInvoker(Sub()
                                                                              ' The item may have left its ListView while loading,
                                                                              ' so the image list is re-checked. Images are keyed
                                                                              ' by path, so repeated files share one entry.
                                                                              If GridItem.ListView IsNot Nothing AndAlso GridItem.ListView.SmallImageList IsNot Nothing Then
                                                                                  If Not GridItem.ListView.SmallImageList.Images.ContainsKey(FilePath) Then
                                                                                      GridItem.ListView.SmallImageList.Images.Add(FilePath, icone)
                                                                                  End If
                                                                                  GridItem.ImageKey = FilePath
                                                                              End If
                                                                          End Sub))
                         End If
                     End Sub)
        End If
    End Sub
    ''' <summary>
    ''' Loads the large icon off the UI thread and sets it on the button.
    ''' </summary>
    Public Sub chargeImageAsync(ByVal FilePath As String, ByVal bt As Button)
        Task.Run(Sub()
                     If FilePath.Length > 0 Then
                         Try
                             ' A Nothing icon makes ToBitmap throw, so it goes to the logging
                             ' path.
                             Dim img As Image = GetLargeIcon(FilePath).ToBitmap()
                             bt.Invoke(New MethodInvoker(Sub() bt.Image = img))
                         Catch ex As Exception
                             ' Log reads MDIForm1, so it runs on the button's thread.
                             Try
                                 bt.BeginInvoke(New MethodInvoker(Sub() Log(ex.Message)))
                             Catch
                             End Try
                         End Try
                     End If
                 End Sub)
    End Sub

    ''' <summary>
    ''' Returns Nothing when the file is missing or no icon is found. The icon returned is a copy;
    ''' the shell handle is destroyed.
    ''' </summary>
    Function GetSmallIcon(FilePath As String) As Icon
        Dim SHFI As New Declaration.SHFILEINFO()
        Dim retour As Icon = Nothing
        Dim nomfichierini As String

        nomfichierini = FilePath
        nomfichierini = replace_chaine(nomfichierini, "\\", "\")
        ' A missing file is logged and the function returns Nothing.
        If Not System.IO.File.Exists(nomfichierini) Then
            Log("Fichier non existant (dans les modules) : " + nomfichierini)
            Exit Function
        End If

        Try
            ' &H101 adds the small-icon flag to the icon request.
            hImgLarge = ShGetFileInfo(nomfichierini, 0, SHFI, Marshal.SizeOf(SHFI), &H101)
            ' When the shell gives no handle for the file, the Filenameini path is tried once; if
            ' that also fails, the result is Nothing.
            If SHFI.HIcon = 0 Then
                nomfichierini = Filenameini
                nomfichierini = replace_chaine(nomfichierini, "\\", "\")
                hImgLarge = ShGetFileInfo(nomfichierini, 0, SHFI, Marshal.SizeOf(SHFI), &H101)
                If Not SHFI.HIcon = 0 Then
                    retour = IconeCopiee(SHFI.HIcon)
                End If
            Else
                retour = IconeCopiee(SHFI.HIcon)
            End If

        Catch ex As Exception
            ' After an exception the same fallback is tried, and a second failure returns Nothing.
            Try
                nomfichierini = Filenameini
                nomfichierini = replace_chaine(nomfichierini, "\\", "\")
                hImgLarge = ShGetFileInfo(nomfichierini, 0, SHFI, Marshal.SizeOf(SHFI), &H101)
                retour = IconeCopiee(SHFI.HIcon)
            Catch ex2 As Exception

                retour = Nothing
            End Try
        End Try

        Return retour
    End Function
End Module
