Imports TLSi_AssertionLibrary2
Imports System.IO
Imports System.Security
Imports System.Text.RegularExpressions
Imports DAO


Module MODUL_MP
    ''' <summary>
    ''' Filled field by field in gestnet from the " Net" section of the ini file, then handed to
    ''' WNetAddConnection2 when a user name is configured.
    ''' </summary>
    Public mynetresource As NETRESOURCE
    ''' <summary>
    ''' gestnet only goes on to mount the drive when this reads "poste"; any other value makes it
    ''' return 2.
    ''' </summary>
    Public vtypeposte As String
    Public vpassword As String
    ''' <summary>
    ''' Label inserted into the connection error messages shown by Message.
    ''' </summary>
    Public vlibelle As String
    ''' <summary>
    ''' A non-empty user name selects WNetAddConnection2 with vpassword as credentials; an empty one
    ''' selects WNetAddConnection with a blank password.
    ''' </summary>
    Public vuser As String
    ''' <summary>
    ''' Read from the "option" key through Val and passed unchanged as dwFlags; a value of 1 equals
    ''' CONNECT_UPDATE_PROFILE.
    ''' </summary>
    Public voption As Integer
    ''' <summary>
    ''' Key built by loadxword; codage and decodage both cycle through its first six characters, so
    ''' loadxword must run before either, and the key must be the same when a value is encoded and
    ''' when it is decoded.
    ''' </summary>
    Public xword As String
    Public mydynamp As Recordset
    ' Declare variables that are used in the sample
    Public varmp As String
    ''' <summary>
    ''' Switch read by the password routines: empty means the shared password in table sécurit
    ''' applies, "vide" means no password is asked, and any other text is taken as the password
    ''' itself and copied into varmp.
    ''' </summary>
    Public varmdpini As String
    ''' <summary>
    ''' Shared 255-character buffer reused by every GetPrivateProfileString read in gestnet; each
    ''' read resets it with Space(255) and keeps only the first x characters returned.
    ''' </summary>
    Public varstring As String

    ' Declare names of constants for all WNetAddConnection2 and
    ' WNetAddConnection 3 error-return codes:


    ' --- AddConnection2 Structure and Declares --------------

    Public Declare Function WNetAddConnection2 Lib "mpr.dll" Alias "WNetAddConnection2A" _
    (ByVal lpNetResource As NETRESOURCE, ByVal lpPassword As String, ByVal lpUsername As String,
    ByVal dwFlags As Long) As Long

    ''' <summary>
    ''' Single-call form used when no user name is configured; its result goes through Message just
    ''' like WNetAddConnection2's.
    ''' </summary>
    Public Declare Function WNetAddConnection Lib "mpr.dll" Alias "WNetAddConnectionA" _
    (ByVal lpszNetPath As String, ByVal lpszstrPassword As String, ByVal lpszLocalName As String) As Integer

    ''' <summary>
    ''' Field order follows the Win32 NETRESOURCE layout that mpr.dll reads, so the fields must not
    ''' be reordered.
    ''' </summary>
    Public Structure NETRESOURCE
        Public dwScope As Integer
        Public dwType As Integer
        Public dwDisplayType As Integer
        Public dwUsage As Integer
        Public lpLocalName As String
        Public lpRemoteName As String
        Public lpComment As String
        Public lpProvider As String
    End Structure

    ''' <summary>
    ''' gestnet puts RESOURCETYPE_ANY (0) into both dwScope and dwDisplayType, while dwType comes
    ''' from the ini "type" key with "0" as its default.
    ''' </summary>
    Public Const RESOURCETYPE_ANY As Int32 = 0
    Public Const RESOURCETYPE_DISK As Int32 = 1
    Public Const RESOURCETYPE_PRINT As Int32 = 2
    Public Const RESOURCETYPE_UNKNOWN As Int32 = &HFFFF

    ''' <summary>
    ''' Matches the dwFlags value that an ini "option" of 1 passes through voption.
    ''' </summary>
    Public Const CONNECT_UPDATE_PROFILE As Int32 = 1
    Public mDeLaBase As SecureString = Nothing
    Public mSuper As SecureString = Nothing

    ''Adding a network connection error codes...
    Public Const ERROR_BAD_DEV_TYPE As Short = 66 ' // device type is incorrect.
    Public Const ERROR_BAD_DEVICE As Short = 1200 ' // device not valid.
    Public Const ERROR_ALREADY_ASSIGNED As Short = 85 ' // local device name already in use.
    Public Const ERROR_ACCESS_DENIED As Short = 5 ' // access to specified device is denied.
    Public Const ERROR_BAD_NET_NAME As Short = 67 ' // network resource name is incorrect.
    Public Const ERROR_BAD_PROFILE As Short = 1206 ' // user profile is in incorrect form.
    Public Const ERROR_BAD_PROVIDER As Short = 1204 ' // network provider specified is unrecognized.
    Public Const ERROR_BUSY As Short = 170 ' // resource is assigned to another process.
    Public Const ERROR_CANNOT_OPEN_PROFILE As Short = 1205 ' // registry key for the profile cannot be opened.
    Public Const ERROR_CANCEL_VIOLATION As Short = 173 ' // network provider cannot cancel; unopened files.
    Public Const ERROR_DEVICE_ALREADY_REMEMBERED As Short = 1202 ' // network device name is already in profile.
    Public Const ERROR_EXTENDED_ERROR As Short = 1208 ' // network-specific error. Not used in our example
    Public Const ERROR_INVALID_PASSWORD As Short = 86 ' // network password not accepted.
    Public Const ERROR_NO_NET_OR_BAD_PATH As Short = 1203 ' // network name cannot be found.
    Public Const ERROR_NO_NETWORK As Short = 1222 ' // network access is unavailable.

    ''' <summary>
    ''' Centres the form on the primary screen's full bounds, not its working area; for example, a
    ''' 400-pixel-high form on a 1080-pixel screen gets Top = 340. Also restores the default cursor.
    ''' </summary>
    Public Sub centerform(ByRef x As System.Windows.Forms.Form)
        x.Top = CInt(System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height / 2 - x.Height / 2)
        x.Left = CInt(System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width / 2 - x.Width / 2)
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub

    ''' <summary>
    ''' Colours follow row position at the moment of the call, so they no longer alternate once
    ''' items are added, removed or re-sorted.
    ''' </summary>
    Public Sub listview_alternate_color(ByVal LVw As ListView, ByVal color1 As Color, ByVal color2 As Color)
        Dim i As Integer
        For i = 0 To LVw.Items.Count - 1
            ' i And 1 is non-zero for odd indexes, so rows 1, 3, 5 get color1 and rows 0, 2, 4 get
            ' color2.
            If i And 1 Then
                LVw.Items(i).BackColor = color1
            Else
                LVw.Items(i).BackColor = color2
            End If
        Next i
    End Sub


    ''' <summary>
    ''' Reversible password encoding: each character is XORed with the next key character of xword.
    ''' Any result in 0–32, in 127–159, in 253–255, or equal to 34 is replaced by an escape. As a
    ''' result the output never contains a double quote or any character from 0 to 32. That lets
    ''' save_mp embed it in a double-quoted SQL literal and lets readers Trim it without loss.
    ''' decodage reverses it with the same key.
    ''' </summary>
    Function codage(ByVal word As String) As String
        Dim CODE As String
        Dim KAR As String
        Dim LTR As Short
        Dim LETTER As String
        Dim CA As String
        codage = ""
        CODE = ""
        'KAR is character 
        'LTR is value of ASCII 
        'LETTER is string a character 

        Dim xi As Object = 1
        Dim xindex As Integer
        Dim xlen As Integer
        LETTER = ""
        CA = ""
        xlen = Microsoft.VisualBasic.Len(word)
        For xindex = 1 To xlen
            ' Resetting at 7 makes the key repeat every six characters: input positions 1–6 use
            ' key characters 1–6, position 7 uses key character 1 again, and position 8 uses key
            ' character 2.
            If xi = 7 Then xi = 1
            CA = Mid(xword, xi, 1)
            xi += 1
            LETTER = Mid(word, xindex, 1)
            ' The key advances once per input character, never per output character; decodage
            ' mirrors this by advancing once per decoded character, even after consuming a
            ' two-character escape.
            LTR = Asc(CA) Xor Asc(LETTER)
            ' Ranges are tested before 34, and the first match wins. Worked escapes: an XOR of 10
            ' becomes Chr(253) & Chr(50), 150 becomes Chr(254) & Chr(190), and 254 becomes
            ' Chr(255) & Chr(214). No second character can be 34 or fall in 0–32.
            Select Case LTR
                Case 0 To 32
                    KAR = Chr(253) & Chr(LTR + 40)
                Case 127 To 159
                    KAR = Chr(254) & Chr(LTR + 40)
                Case 253 To 255
                    KAR = Chr(255) & Chr(LTR - 40)
                ' A raw double quote becomes the single character Chr(252), which decodage turns
                ' back into 34.
                Case 34
                    KAR = Chr(252)
                Case Else
                    KAR = Chr(LTR)
            End Select
            CODE = CODE + KAR
        Next
        codage = CODE
    End Function

    ''' <summary>
    ''' Called when the root of the database drive is missing. It tries gestnet's network mapping
    ''' and, unless gestnet reports 1, shows a message and ends the whole application with End.
    ''' </summary>
    Sub conex()
        Select Case gestnet()
            ' 1 means the drive was handled or the database is already open, so control goes back
            ' to the caller's own path check.
            Case 1
            ' gestnet returns 2 when typeposte is not "poste"; the message points at the SUBST
            ' line for that drive letter.
            Case 2
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                Beep()
                Msg = "Lecteur " & UCase(Left$(varpathcdb, 2)) & " non valide !" & vbCrLf & vbCrLf
                Msg = Msg + "Si vous travaillez en réseau, vérifier que la ligne :"
                Msg = Msg & "  SUBST " & UCase(Left$(varpathcdb, 2)) + " C:\" & vbCrLf & vbCrLf
                Msg = Msg + "n'a pas été supprimée du fichier :"
                Msg = Msg + "  AUTOEXEC.BAT"
                MsgBox(Msg, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Attention")
                End
            ' Covers 0 (no ini file found) and 3 (autoconnect not "yes"), as well as any other
            ' value.
            Case Else
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                Beep()
                Msg = "Lecteur " & UCase(Left$(varpathcdb, 2)) & " non valide !" & vbCrLf & vbCrLf
                Msg = Msg + "Impossible d'ouvrir la base de données !"
                MsgBox(Msg, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Attention, Erreur n° " & Err.Number)
                End
        End Select
    End Sub

    ''' <summary>
    ''' Inverse of codage. It reads one character; on an escape marker (253, 254, 255) it also reads
    ''' the following character and shifts it back by 40, and 252 maps back to a double quote. The
    ''' value is then XORed with the next key character. Example: Chr(253) &amp; Chr(50) yields 10,
    ''' and XOR with the same key character restores the original letter.
    ''' </summary>
    Function decodage(ByVal word As String) As String
        Dim CODE As String
        Dim KAR As String
        Dim LTR As Integer
        Dim LETTER As String
        Dim CA As String
        decodage = ""
        CODE = ""
        'KAR is character 
        'LTR is value of ASCII 
        'LETTER is string a character 

        Dim xi As Integer = 1
        Dim xindex As Integer
        Dim xlen As Integer
        CA = ""
        LETTER = ""
        xlen = Microsoft.VisualBasic.Len(word)
        For xindex = 1 To xlen
            LTR = Asc(Mid(word, xindex, 1))
            Select Case LTR
                ' Advancing xindex inside the For loop makes the next iteration skip the escape's
                ' second character; 253 and 254 both undo a +40 shift made by codage.
                Case 253
                    xindex = xindex + 1
                    LTR = Asc(Mid(word, xindex, 1))
                    LTR = LTR - 40
                Case 254
                    xindex = xindex + 1
                    LTR = Asc(Mid(word, xindex, 1))
                    LTR = LTR - 40
                ' 255 undoes the −40 shift that codage applies to results 253–255, e.g. 214 + 40 =
                ' 254.
                Case 255
                    xindex = xindex + 1
                    LTR = Asc(Mid(word, xindex, 1))
                    LTR = LTR + 40
                Case 252
                    LTR = 34
            End Select
            ' The key position moves once per decoded character, keeping it aligned with codage
            ' even after a two-character escape.
            If xi = 7 Then xi = 1
            CA = Mid(xword, xi, 1)
            xi = xi + 1
            LETTER = Chr(Asc(CA) Xor LTR)
            CODE = CODE + LETTER
        Next
        decodage = CODE
    End Function


    ''' <summary>
    ''' Mounts the network drive described in the ini file and reports a code that conex interprets.
    ''' It returns 1 when the database is already open or a connection was attempted, 2 when the
    ''' station type is not "poste", and 3 when autoconnect is not "yes". It returns 0 when no ini
    ''' file is found, because Return Nothing on a Short yields 0.
    ''' </summary>
    Public Function gestnet(Optional ByVal l_ini As String = "") As Short
        ' Ini lookup order: the argument first, then Filenameini, then FileNameUser; a name that
        ' does not exist on disk is discarded before the next one is tried.
        If l_ini = "" Then l_ini = Filenameini
        If Not System.IO.File.Exists(l_ini) Then l_ini = ""
        If l_ini = "" Then l_ini = FileNameUser
        If Not System.IO.File.Exists(l_ini) Then Return Nothing
        ' An already open database short-circuits the routine, so no drive is mapped a second
        ' time.
        If g_mdb_open = True Then
            gestnet = 1
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            Exit Function
        End If

        Dim x As Integer
        appnameini = " Net"
        varstring = Space(255)
        ' GetPrivateProfileString returns the number of characters copied, so Left$(varstring, x)
        ' strips the space padding before the value is compared.
        x = GetPrivateProfileString(appnameini, "autoconnect", "", varstring, 255, l_ini)
        varstring = Left$(varstring, x)
        If varstring <> "yes" Then
            ' le lecteur reseau n'est pas monté automatiquement dans fisini
            gestnet = 3
            Exit Function
        End If

        varstring = Space(255)
        x = GetPrivateProfileString(appnameini, "typeposte", "poste", varstring, 255, l_ini)
        vtypeposte = Left$(varstring, x)
        ' "poste" is also the default when the key is absent, so a missing typeposte still goes on
        ' to mount the drive.
        If vtypeposte <> "poste" Then
            ' poste piloté par le serveur
            gestnet = 2
            Exit Function
        End If

        varstring = Space(255)
        x = GetPrivateProfileString(appnameini, "password", "", varstring, 255, l_ini)
        vpassword = Left$(varstring, x)

        varstring = Space(255)
        x = GetPrivateProfileString(appnameini, "username", "", varstring, 255, l_ini)
        vuser = Left$(varstring, x)

        With mynetresource
            .dwScope = RESOURCETYPE_ANY
            .dwDisplayType = RESOURCETYPE_ANY
            .dwUsage = 0
            .lpComment = 1
            varstring = Space(255)
            x = GetPrivateProfileString(appnameini, "type", "0", varstring, 255, l_ini)
            ' The text read is converted through CDbl and Str before landing in the Integer field,
            ' so the "type" key must hold a number.
            .dwType = Str(CDbl(Left$(varstring, x))) 'RESOURCETYPE_DISK
        End With

        varstring = Space(255)
        ' Val turns a missing or non-numeric "option" into 0 flags.
        x = GetPrivateProfileString(appnameini, "option", 0, varstring, 255, l_ini)
        voption = Val(Left$(varstring, x))

        With mynetresource
            varstring = Space(255)
            x = GetPrivateProfileString(appnameini, "destdrive", "", varstring, 255, l_ini) 'device wanted
            .lpLocalName = Left$(varstring, x)

            varstring = Space(255)
            x = GetPrivateProfileString(appnameini, "sourcepath", "", varstring, 255, l_ini)
            .lpRemoteName = Left$(varstring, x)

            varstring = Space(255)
            x = GetPrivateProfileString(appnameini, "libelle", "", varstring, 255, l_ini)
            varstring = Trim(varstring)
            ' Unlike the other keys, this value is cut by trimming the buffer and dropping its
            ' last character instead of using the count x.
            vlibelle = Left$(varstring, Len(varstring) - 1)

            varstring = Space(255)
            x = GetPrivateProfileString(appnameini, "serveur", "", varstring, 255, l_ini)
            .lpProvider = Left$(varstring, x)

            ' The static dialog stays up through the connection attempt and the wait loop below,
            ' and is hidden only at the end.
            ShowStaticMessageDialog(" Reconnexion du Lecteur réseau " & .lpLocalName & " ...", False)
            ' With no destdrive configured, no connection is attempted at all.
            If .lpLocalName <> "" Then
                If vuser <> "" Then
                    ' voption travels as dwFlags, and lpProvider carries the "serveur" key.
                    x = WNetAddConnection2(mynetresource, vpassword, vuser, voption)
                Else
                    x = WNetAddConnection(.lpRemoteName, "", .lpLocalName)
                End If
                ' example of error message code
                x = Message(x)
            End If
            ' The function reports 1 whatever the connection outcome; failures surface only
            ' through Message's boxes.
            gestnet = 1
            ' Message returns 1 on success or when the drive letter is already assigned. The loop
            ' then polls Directory.Exists on the drive up to 100001 times, giving the mapping time
            ' to appear before the caller tests the path.
            If x = 1 Then
                For x = 0 To 100000
                    If IO.Directory.Exists(.lpLocalName) Then Exit For
                Next
            End If

            HideStaticMessageDialog()
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        End With
    End Function

    ''' <summary>
    ''' Fills xword with the key used by codage and decodage, one character per step; the
    ''' interleaved varstring assignments leave varstring changed but add nothing to the key. Must
    ''' run before any password is encoded or decoded.
    ''' </summary>
    Sub loadxword()
        xword = "B"
        varstring = "7"
        xword = xword + "A"
        varstring = "A"
        xword = xword + "N"
        varstring = "b"
        xword = xword + "D"
        varstring = "T"
        xword = xword + "I"
        varstring = "7"
        xword = xword + "T"
        varstring = "a"
    End Sub

    ' --- Utility Routine(s) ---------------------------------
    Public Function Message(ByVal codeRetour As Integer) As Short
        ' Maps a connection result to gestnet's convention: 0 (success) and ERROR_ALREADY_ASSIGNED
        ' both count as connected and return 1, and every other code returns 3, most after a
        ' message box naming vlibelle.
        Select Case codeRetour
            Case 0
                Return 1
            Case ERROR_BAD_DEV_TYPE
                MsgBox("Connexion au " & vlibelle & " : ERROR_BAD_DEV_TYPE", , "Fisinet")
            Case ERROR_BAD_DEVICE
                MsgBox("Connexion au " & vlibelle & " : ERROR_BAD_DEVICE", , "Fisinet")
            Case ERROR_ALREADY_ASSIGNED
                Return 1
            Case ERROR_ACCESS_DENIED
                MsgBox("Connexion au " & vlibelle & " : ERROR_ACCESS_DENIED", , "Fisinet")
            Case ERROR_BAD_NET_NAME
                MsgBox("Connexion au " & vlibelle & " refusée, " & vbCrLf +
                       "Vérifier si il n'est pas fermé ou déconnecté,", , "Fisinet")
            Case ERROR_BAD_PROFILE
                MsgBox("Connexion au " & vlibelle & " : ERROR_BAD_PROFILE", , "Fisinet")
            Case ERROR_BAD_PROVIDER
                MsgBox("Connexion au " & vlibelle & " : ERROR_BAD_PROVIDER", , "Fisinet")
            Case ERROR_BUSY
                MsgBox("Connexion au " & vlibelle & " : ERROR_BUSY", , "Fisinet")
            Case ERROR_CANNOT_OPEN_PROFILE
                MsgBox("Connexion au " & vlibelle & " : ERROR_CANNOT_OPEN_PROFILE", , "Fisinet")
            Case ERROR_CANCEL_VIOLATION
                MsgBox("Connexion au " & vlibelle & " : ERROR_CANCEL_VIOLATION", , "Fisinet")
            ' ERROR_DEVICE_ALREADY_REMEMBERED returns 3 without showing any message.
            Case ERROR_DEVICE_ALREADY_REMEMBERED
            Case ERROR_EXTENDED_ERROR
                MsgBox("Connexion au " & vlibelle & " : ERROR_EXTENDED_ERROR", , "Fisinet")
            Case ERROR_INVALID_PASSWORD
                MsgBox("Connexion au " & vlibelle & " : ERROR_INVALID_PASSWORD", , "Fisinet")
            Case ERROR_NO_NET_OR_BAD_PATH
                MsgBox("Connexion au " & vlibelle & " : ERROR_NO_NET_OR_BAD_PATH", , "Fisinet")
            Case ERROR_NO_NETWORK
                MsgBox("Connexion au " & vlibelle & " : ERROR_NO_NETWORK", , "Fisinet")
            Case Else
                MsgBox("Erreur: " & codeRetour, , "Fisinet")
        End Select
        Return 3
    End Function

    ''' <summary>
    ''' Opens the password change form modally, with Label5.Tag holding the current user identifier
    ''' and Label5.Text the profile name when one is known.
    ''' </summary>
    Sub load_form_cmp()
        ' Show followed by Hide makes sure the default FormCMP instance and its controls exist
        ' before Label5 is set.
        FormCMP.Show()
        FormCMP.Hide()
        FormCMP.Label5.Tag = G_IdentUser
        If G_profilUser <> "" Then FormCMP.Label5.Text = G_profilUser
        FormCMP.ShowDialog()
    End Sub

    ''' <summary>
    ''' Decides whether a password must be entered at startup and, if so, shows FormMpas. When table
    ''' utilisateurs has any row, passwords are per user, taken from field mdp of the row matching
    ''' G_IdentUser. With a PSC token present, the user is also matched through a national
    ''' identifier. Otherwise the shared password of row 1 in sécurit, or the varmdpini override,
    ''' applies. The routine exits silently when no password is set.
    ''' </summary>
    Public Sub mot_de_passe(ByVal varpathcdb As String)
        Dim nolicence As String = ""
        Dim thumbprint As String
        Dim lidnat As String
        Dim tabutilisateur As Recordset
        ' le compte utilisateur est activé 
        Err.Clear()
        ' From here any runtime error jumps to Mot_de_passe_Err, which ends the application for
        ' every error number except 68.
        On Error GoTo Mot_de_passe_Err


        Err.Clear()
        ' Check obviously invalid drive ..
        If Dir(Left$(varpathcdb, 2) & "\", FileAttribute.Directory) = "" Then conex()
        ' A missing database file leaves without asking for any password.
        If Dir(varpathcdb) = "" Then
            Exit Sub
        End If

        ' Any row in utilisateurs switches to per-user passwords; an empty table falls back to the
        ' varmdpini and sécurit logic further down.
        tabutilisateur = mydb.OpenRecordset("select * from utilisateurs", RecordsetTypeEnum.dbOpenSnapshot, dbOptions)
        If Not (tabutilisateur.BOF And tabutilisateur.EOF) Then
            tabutilisateur.MoveLast()
            tabutilisateur.MoveFirst()
            ' The identifier goes through Val, so a non-numeric G_IdentUser queries identifiant =
            ' 0.
            tabutilisateur = mydb.OpenRecordset("select * from utilisateurs  where identifiant = " & Val(G_IdentUser), RecordsetTypeEnum.dbOpenSnapshot, dbOptions)
            If Not (tabutilisateur.BOF And tabutilisateur.EOF) Then
                ' An empty field, like the decoded marker "vide" below, means this user has no
                ' password; both Tag flags of FormParamUsers are set to 1 when that form is open,
                ' and no prompt is shown.
                If tabutilisateur.Fields("mdp").Value = "" Or IsDBNull(tabutilisateur.Fields("mdp").Value) Or IsNothing(tabutilisateur.Fields("mdp").Value) Then
                    tabutilisateur.Close()
                    If is_form_load("FormParamUsers", False) = True Then
                        FormParamUsers.Panel1.Tag = 1
                        FormParamUsers.Label8.Tag = 1
                    End If
                    tabutilisateur.Close()
                    Exit Sub
                Else
                    varmp = decodage(Trim(tabutilisateur.Fields("mdp").Value))
                    ' "vide" is the text save_mp encodes and stores when a blank password is
                    ' saved.
                    If varmp = "vide" Then
                        varmp = ""
                        If is_form_load("FormParamUsers", False) = True Then
                            FormParamUsers.Panel1.Tag = 1
                            FormParamUsers.Label8.Tag = 1
                        End If
                        tabutilisateur.Close()
                        Exit Sub
                    End If
                End If
            End If
            ' When no row matches G_IdentUser, execution still continues to the prompt below.
            tabutilisateur.Close()
            If MDIForm1.WindowState = FormWindowState.Minimized Then MDIForm1.WindowState = FormWindowState.Maximized
            ' While the background worker is busy, the prompt is shown at once and messages are
            ' pumped until FormMpas is unloaded; the routine then returns without the PSC or
            ' sécurit steps.
            If MDIForm1.BackgroundWorker1.IsBusy Then
                FormMpas.ShowDialog()
                FormMpas.TopMost = True
                FormMpas.Text1.Focus()
                While is_form_load("FormMpas", False)
                    Application.DoEvents()
                End While
                Exit Sub
            End If
            ' No PSC token: the per-user password is asked with FormMpas.
            If TLSi_AssertionLibrary2.accesPSC._tokenPrincipalPSC Is Nothing Then
                ' When varmdpini is empty and varmp already holds a decoded password, setting
                ' varmdpini to "vide" makes the Select Case on varmdpini below take its "vide"
                ' branch and return, so no shared-password prompt follows.
                If varmdpini = "" And varmp <> "" Then varmdpini = "vide"
                FormMpas.ShowDialog()
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                Application.DoEvents()
            Else
                Dim nomreseau = Space(255)
                thumbprint = Space(255)

                lidnat = TLSi_AssertionLibrary2.accesPSC._tokenPrincipalPSC.DicAccessTokenPSC.Item("SubjectNameID")
                ' Drops the first character of the token's SubjectNameID; for a value "X12345",
                ' lidnat becomes "12345".
                lidnat = Microsoft.VisualBasic.Right(lidnat, Len(lidnat) - 1)

                ' Quotes inside lidnat are doubled so the value stays inside the double-quoted
                ' literal.
                tabutilisateur = mydb.OpenRecordset("select * from utilisateurs  where noidentnat = """ & Replace(lidnat, """", """""") & """", RecordsetTypeEnum.dbOpenSnapshot, dbOptions)
                If Not (tabutilisateur.BOF And tabutilisateur.EOF) Then
                    If IsDBNull(tabutilisateur.Fields("Ini").Value) = False Then
                        ' A matched user with an Ini value switches Filenameini to that file for
                        ' the rest of the program.
                        Filenameini = Trim(tabutilisateur.Fields("Ini").Value)
                        ' nomreseau receives the character count returned, not the text, so "0"
                        ' means identPSC is empty or absent. Only then is the token's "sub" claim
                        ' written, so an existing value is never overwritten; thumbprint serves
                        ' only as the read buffer. This branch shows no prompt itself and
                        ' continues to the varmdpini check below.
                        nomreseau = GetPrivateProfileString("Licence", "identPSC", "", thumbprint, 255, Filenameini)

                        If nomreseau = "0" Then
                            Dim retour As Short = WritePrivateProfileString("licence", "identPSC", TLSi_AssertionLibrary2.accesPSC._tokenPrincipalPSC.DicAccessTokenPSC("sub"), Filenameini)
                        End If
                    Else
                        nomreseau = GetPrivateProfileString("Licence", "identPSC", "", thumbprint, 255, Filenameini)
                        If nomreseau = "0" Then
                            Dim retour As Short = WritePrivateProfileString("licence", "identPSC", TLSi_AssertionLibrary2.accesPSC._tokenPrincipalPSC.DicAccessTokenPSC("sub"), Filenameini)
                        End If

                        ' Without an Ini value the user is prompted. They are then offered to
                        ' store lidnat as RPPS and identdoc in the [licence] section of the
                        ' current Filenameini, and to attach it to the utilisateurs row whose ini
                        ' equals that file.
                        FormMpas.ShowDialog()
                        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                        Application.DoEvents()
                        ' The answer is compared as text, with CStr applied to both the returned
                        ' MsgBoxResult and each expected value, so both sides use the same
                        ' conversion.
                        Dim msg = CStr(MsgBox("Voulez vous mémoriser le numéro RPPS pour les prochaines connexions", Declaration.DgDef, "Configuration PSC"))
                        Select Case msg
                            Case CStr(MsgBoxResult.Yes)
                                Dim retour As Short = WritePrivateProfileString("licence", "RPPS", lidnat, Filenameini)
                                retour = WritePrivateProfileString("licence", "identdoc", lidnat, Filenameini)
                                Dim strmaj As String
                                ' Single quotes are doubled in both values so they stay inside the
                                ' SQL literals.
                                strmaj = "UPDATE utilisateurs set " &
                                                              " noidentnat = '" & Replace(lidnat, "'", "''") &
                                                              "' where ini = '" & Replace(Filenameini, "'", "''") & "'"

                                mydb.Execute(strmaj)

                            Case CStr(MsgBoxResult.Cancel)
                            Case CStr(MsgBoxResult.No)

                        End Select
                    End If
                Else
                    ' No user holds this national identifier: the identPSC, prompt and RPPS steps
                    ' are the same as above, but the routine returns here instead of continuing to
                    ' the varmdpini check.
                    nomreseau = GetPrivateProfileString("Licence", "identPSC", "", thumbprint, 255, Filenameini)
                    If nomreseau = "0" Then
                        Dim retour As Short = WritePrivateProfileString("licence", "identPSC", TLSi_AssertionLibrary2.accesPSC._tokenPrincipalPSC.DicAccessTokenPSC("sub"), Filenameini)
                    End If
                    FormMpas.ShowDialog()
                    System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                    Application.DoEvents()
                    Dim msg = CStr(MsgBox("Voulez vous mémoriser le numéro RPPS pour les prochaines connexions", Declaration.DgDef, "Configuration PSC"))
                    Select Case msg
                        Case CStr(MsgBoxResult.Yes)
                            Dim retour As Short = WritePrivateProfileString("licence", "RPPS", lidnat, Filenameini)
                            retour = WritePrivateProfileString("licence", "identdoc", lidnat, Filenameini)
                            Dim strmaj As String
                            strmaj = "UPDATE utilisateurs set " &
                                                          " noidentnat = '" & Replace(lidnat, "'", "''") &
                                                          "' where ini = '" & Replace(Filenameini, "'", "''") & "'"

                            mydb.Execute(strmaj)
                        Case CStr(MsgBoxResult.Cancel)

                        Case CStr(MsgBoxResult.No)

                    End Select
                    Exit Sub
                End If
            End If

        Else
            tabutilisateur.Close()

        End If

        ' Reached when utilisateurs is empty, and also after the no-token prompt or a matched PSC
        ' user above.
        Select Case varmdpini
            Case ""
                ' MoveFirst on an empty sécurit table raises error 3021, which the handler reports
                ' as an inconsistency in that table before ending the program.
                tabutilisateur = mydb.OpenRecordset("select * from sécurit where identifiant =1", RecordsetTypeEnum.dbOpenSnapshot, dbOptions)
                tabutilisateur.MoveFirst()
                If tabutilisateur.Fields("motdepasse").Value = "" Or IsDBNull(tabutilisateur.Fields("motdepasse").Value) Or IsNothing(tabutilisateur.Fields("motdepasse").Value) Then
                    tabutilisateur.Close()
                    Exit Sub
                Else
                    varmp = decodage(Trim(tabutilisateur.Fields("motdepasse").Value))
                    If varmp = "vide" Then
                        varmp = ""
                        If is_form_load("FormParamUsers", False) = True Then
                            FormParamUsers.Panel1.Tag = 1
                            FormParamUsers.Label8.Tag = 1
                        End If
                        tabutilisateur.Close()
                        Exit Sub
                    End If
                End If
                tabutilisateur.Close()
            ' "vide", whether set in the ini or above after a per-user prompt, means no
            ' shared-password prompt.
            Case "vide"
                If is_form_load("FormParamUsers", False) = True Then
                    FormParamUsers.Panel1.Tag = 1
                    FormParamUsers.Label8.Tag = 1
                End If
                Exit Sub
            Case Else
                ' Any other varmdpini becomes the expected password in place of the one stored in
                ' sécurit.
                varmp = varmdpini
        End Select


        If MDIForm1.WindowState = FormWindowState.Minimized Then MDIForm1.WindowState = FormWindowState.Maximized

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

        ' FormMpas opens only after the background worker has finished; messages are pumped
        ' meanwhile so the window keeps processing events.
        While MDIForm1.BackgroundWorker1.IsBusy
            Application.DoEvents()
        End While


        ' After the dialog closes, Form1 is repainted if loaded and the cursor is left as a wait
        ' cursor.
        FormMpas.ShowDialog()
        If is_form_load("Form1", False) = True Then Form1.Refresh()
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        Exit Sub

' Every branch ends the whole application with End, except 68, which returns quietly.
Mot_de_passe_Err:
        Select Case Err.Number
            Case 0 ' pas d'erreur provoquée, le Hot reset est interrompu
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                Beep()
                MsgBox("Chemin invalide : " + varpathcdb & vbCrLf & "Impossible d'ouvrir la base de données !", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Attention")
                End

            Case 68
                Exit Sub

            Case 76
                ' Chemin d'acces introuvable, le Hot reset est interrompu
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                Beep()
                Msg = "Chemin d'accès introuvable :  " & UCase(varpathcdb) & vbCrLf & vbCrLf
                Msg = Msg + "Si vous travaillez en réseau: " & vbCrLf & vbCrLf
                Msg = Msg + "- Vérifier que le poste serveur ne soit pas fermé." & vbCrLf
                Msg = Msg + "                             Ou bien" & vbCrLf
                Msg = Msg + "- Vérifier que le le lecteur du poste serveur est toujours partagé." & vbCrLf
                Msg = Msg + "                             Ou bien" & vbCrLf
                Msg = Msg + "- Vérifier les connexions du réseau ..."
                MsgBox(Msg, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Attention")
                End
            Case 3021
                Msg = "Incohérence dans la table 'Sécurit' !" & vbCrLf & vbCrLf
                Msg = Msg + "Contacter votre Support technique." & vbCrLf
                MsgBox(Msg, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Attention : Erreur n° " & Err.Number)
                End
            Case Else
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                Beep()
                MsgBox(" Erreur n° " & Err.Number & "." & vbCrLf & "Impossible d'ouvrir la base de données!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Attention")
                End
        End Select
    End Sub

    ''' <summary>
    ''' Non-interactive counterpart of mot_de_passe. It returns True when a password is required,
    ''' leaving the decoded text in varmp. It returns False when no password is set, when the
    ''' database file is missing, or on error 68, and it ends the application on other errors.
    ''' </summary>
    Public Function check_mot_de_passe(ByVal varpathcdb As String) As Boolean
        Dim tabutilisateur As Recordset
        Dim nomuti As String
        ' le compte utilisateur est activé 
        Err.Clear()
        On Error GoTo Mot_de_passe_Err


        Err.Clear()
        ' Check obviously invalid drive ..
        If Dir(Left$(varpathcdb, 2) & "\", FileAttribute.Directory) = "" Then conex()
        If Dir(varpathcdb) = "" Then
            Exit Function
        End If

        tabutilisateur = mydb.OpenRecordset("select * from utilisateurs", RecordsetTypeEnum.dbOpenSnapshot, dbOptions)
        ' With rows in utilisateurs the answer depends only on the current user; if no row matches
        ' G_IdentUser, the function still returns True.
        If Not (tabutilisateur.BOF And tabutilisateur.EOF) Then
            tabutilisateur = mydb.OpenRecordset("select * from utilisateurs  where identifiant = " & Val(G_IdentUser), RecordsetTypeEnum.dbOpenSnapshot, dbOptions)
            If Not (tabutilisateur.BOF And tabutilisateur.EOF) Then
                If tabutilisateur.Fields("mdp").Value = "" Or IsDBNull(tabutilisateur.Fields("mdp").Value) Or IsNothing(tabutilisateur.Fields("mdp").Value) Then
                    tabutilisateur.Close()
                    Return False
                Else
                    nomuti = tabutilisateur.Fields("nomuti").Value
                    varmp = decodage(Trim(tabutilisateur.Fields("mdp").Value))
                    tabutilisateur.Close()

                    If varmp = "vide" Then
                        varmp = ""
                        Return False
                    End If
                End If
            End If
            Return True
        End If
        ' Reached only when utilisateurs has no rows.
        If Not (tabutilisateur Is Nothing) Then tabutilisateur.Close()


        ' An empty varmdpini falls through to the sécurit lookup, "vide" means no password, and
        ' any other value is copied into varmp and reported as required.
        Select Case varmdpini
            Case ""
            Case "vide"
                tabutilisateur.Close()
                Return False
            Case Else
                tabutilisateur.Close()
                varmp = varmdpini

                Return True
        End Select


        ' Same shared-password row as mot_de_passe; an empty sécurit table makes MoveFirst fail
        ' into the Case Else branch of the handler.
        tabutilisateur = mydb.OpenRecordset("select * from sécurit where identifiant =1", RecordsetTypeEnum.dbOpenSnapshot, dbOptions)
        tabutilisateur.MoveFirst()
        If tabutilisateur.Fields("motdepasse").Value = "" Or IsDBNull(tabutilisateur.Fields("motdepasse").Value) Or IsNothing(tabutilisateur.Fields("motdepasse").Value) Then
            tabutilisateur.Close()
            Return False
        Else
            varmp = decodage(Trim(tabutilisateur.Fields("motdepasse").Value))
            tabutilisateur.Close()
            If varmp = "vide" Then
                varmp = ""
                Return False
            End If
        End If
        Return True

' As in mot_de_passe, every branch except 68 ends the application.
Mot_de_passe_Err:
        Select Case Err.Number
            Case 0 ' pas d'erreur provoquée, le Hot reset est interrompu
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                Beep()
                MsgBox("Chemin invalide : " + varpathcdb & vbCrLf & "Impossible d'ouvrir la base de données !", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Attention")
                End
                Exit Function

            Case 68
                Exit Function

            Case 76
                ' Chemin d'acces introuvable, le Hot reset est interrompu
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                Beep()
                Msg = "Chemin d'accès introuvable :  " & UCase(varpathcdb) & vbCrLf & vbCrLf
                Msg = Msg + "Si vous travaillez en réseau: " & vbCrLf & vbCrLf
                Msg = Msg + "- Vérifier que le poste serveur ne soit pas fermé." & vbCrLf
                Msg = Msg + "                             Ou bien" & vbCrLf
                Msg = Msg + "- Vérifier que le le lecteur du poste serveur est toujours partagé." & vbCrLf
                Msg = Msg + "                             Ou bien" & vbCrLf
                Msg = Msg + "- Vérifier les connexions du réseau ..."
                MsgBox(Msg, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Attention")
                End
                Exit Function
            Case Else
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                Beep()
                MsgBox(" Erreur n° " & Err.Number & "." & vbCrLf & "Impossible d'ouvrir la base de données!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Attention")
                End
                Exit Function

        End Select
    End Function

    ''' <summary>
    ''' Saves a new password typed twice, and does nothing unless both boxes match. A blank entry is
    ''' stored as the marker "vide", and every value is encoded with codage before storage. With
    ''' rows in utilisateurs it updates field mdp of user l_iduser. Otherwise it updates sécurit row
    ''' 1 when varmdpini is empty, or the mdp key of the [licence] section in Filenameini when
    ''' varmdpini is set.
    ''' </summary>
    Public Sub save_mp(ByRef txt1 As TextBox, ByRef txt2 As TextBox, ByVal l_iduser As String)
        Dim mdpbd As String
        Dim f As Recordset
        ' The match test is exact, while the blank test below uses Trim, so "  " typed in both
        ' boxes is saved as "vide".
        If txt1.Text = txt2.Text Then

            ' le compte utilisateur est activé 
            f = mydb.OpenRecordset("select * from utilisateurs", RecordsetTypeEnum.dbOpenSnapshot, dbOptions)

            If Not (f.BOF And f.EOF) Then
                f = mydb.OpenRecordset("select * from utilisateurs  where identifiant = " & Val(l_iduser), RecordsetTypeEnum.dbOpenDynaset, dbOptions)
                If Not (f.BOF And f.EOF) Then
                    ' Writing "vide" back into txt1 means the caller's text box, and varmp below,
                    ' hold the marker rather than an empty string.
                    If Trim(txt1.Text) = "" Then txt1.Text = "vide"
                    mdpbd = txt1.Text
                    mdpbd = codage(mdpbd)
                    ' From here errors go to mdp_Err, which rolls back the open transaction.
                    On Error GoTo mdp_Err
                    ' Edit, Update and the commit run inside one DBEngine transaction, so a
                    ' failure can be undone in mdp_Err.
                    Teleservices.UpgradeSupport.DAODBEngine_definst.BeginTrans()
                    f.Edit()
                    f.Fields("mdp").Value = mdpbd
                    f.Update()
                    Teleservices.UpgradeSupport.DAODBEngine_definst.CommitTrans()
                End If
                f.Close()
                FormCMP.Dispose()
                ' varmp takes the text just saved, so later checks compare against the new
                ' password without rereading the table.
                varmp = txt1.Text
                Exit Sub
            Else
                f.Close()
            End If
            Select Case varmdpini
                Case ""
                    If Trim(txt1.Text) = "" Then txt1.Text = "vide"
                    mdpbd = txt1.Text
                    mdpbd = codage(mdpbd)
                    ' The encoded text can sit between double quotes because codage never emits a
                    ' double quote.
                    sqlstr = "update distinctrow Sécurit set motdepasse = """ & mdpbd
                    sqlstr = sqlstr & """ where identifiant=1"

                    On Error GoTo mdp_Err
                    Teleservices.UpgradeSupport.DAODBEngine_definst.BeginTrans()
                    mydb.Execute(sqlstr, dbOptions)
                    Teleservices.UpgradeSupport.DAODBEngine_definst.CommitTrans()
                Case Else
                    If Trim(txt1.Text) = "" Then txt1.Text = "vide"
                    mdpbd = txt1.Text
                    mdpbd = codage(mdpbd)

                    ' With a varmdpini override, the encoded password goes to the ini file instead
                    ' of the database.
                    Dim retour As Short = WritePrivateProfileString("licence", "mdp", mdpbd, Filenameini)
            End Select

            FormCMP.Dispose()
            Exit Sub
        Else
            ' le mot de passe est mal confirmé
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            Exit Sub
        End If
' Rolls back the open transaction and asks whether to retry or cancel.
mdp_Err:
        Teleservices.UpgradeSupport.DAODBEngine_definst.Rollback()
        Title = "Erreur n°=" + CStr(Err.Number)
        Msg = "Une erreur est intervenue, enregistrement du mot de passe annulé." + vbCrLf
        Msg += "Voulez vous ? "

        ' 53 is MsgBoxStyle.RetryCancel (5) plus MsgBoxStyle.Exclamation (48).
        DgDef = 53

        Dim obj = MsgBox(Msg, DgDef, Title)
        Select Case obj
            Case MsgBoxResult.Retry
                Teleservices.UpgradeSupport.DAODBEngine_definst.BeginTrans()
                ' Retry opens a new transaction, and Resume re-executes the statement that failed.
                Resume
            Case MsgBoxResult.Cancel
                If Not (f Is Nothing) Then f.Close()
        End Select

    End Sub

    ''' <summary>
    ''' Strength rule: at least 15 characters, with at least one digit, one uppercase letter A–Z,
    ''' and one character outside a–z, A–Z and 0–9. For example, "Passwordexample1!" (17 characters)
    ''' passes, while "password1!" fails on both length and uppercase.
    ''' </summary>
    Public Function IsValidPassword(ByVal password As String) As Boolean    ' sous réserve d'utilisation
        Const minLength As Integer = 15
        Dim containsNumber As Boolean = Regex.IsMatch(password, "\d")
        Dim containsUppercase As Boolean = Regex.IsMatch(password, "[A-Z]")
        ' Spaces, accented letters and punctuation all count as symbols, since anything outside
        ' the three ASCII ranges matches.
        Dim containsSymbol As Boolean = Regex.IsMatch(password, "[^a-zA-Z0-9]")

        Return password.Length >= minLength AndAlso
               containsNumber AndAlso
               containsUppercase AndAlso
               containsSymbol
    End Function

    ''' <summary>
    ''' Sets flag cub to True for user l_iduser inside a transaction; does nothing when utilisateurs
    ''' is empty or no row matches the identifier, which goes through Val.
    ''' </summary>
    Sub Bloque_compte(ByVal l_iduser As String)
        Dim tabutilisateur As Recordset
        tabutilisateur = mydb.OpenRecordset("select * from utilisateurs", RecordsetTypeEnum.dbOpenSnapshot, dbOptions)

        If Not (tabutilisateur.BOF And tabutilisateur.EOF) Then
            tabutilisateur = mydb.OpenRecordset("select * from utilisateurs  where identifiant = " & Val(l_iduser),
                                                RecordsetTypeEnum.dbOpenDynaset, dbOptions)
            If Not (tabutilisateur.BOF And tabutilisateur.EOF) Then
                Teleservices.UpgradeSupport.DAODBEngine_definst.BeginTrans()
                tabutilisateur.Edit()
                tabutilisateur.Fields("cub").Value = True
                tabutilisateur.Update()
                Teleservices.UpgradeSupport.DAODBEngine_definst.CommitTrans()
            End If
            tabutilisateur.Close()
        End If
    End Sub

    ''' <summary>
    ''' Same steps as Bloque_compte, but sets cub back to False.
    ''' </summary>
    Sub Debloque_compte(ByVal l_iduser As String)
        Dim tabutilisateur As Recordset
        tabutilisateur = mydb.OpenRecordset("select * from utilisateurs", RecordsetTypeEnum.dbOpenSnapshot, dbOptions)

        If Not (tabutilisateur.BOF And tabutilisateur.EOF) Then
            tabutilisateur = mydb.OpenRecordset("select * from utilisateurs  where identifiant = " & Val(l_iduser), RecordsetTypeEnum.dbOpenDynaset, dbOptions)
            If Not (tabutilisateur.BOF And tabutilisateur.EOF) Then
                Teleservices.UpgradeSupport.DAODBEngine_definst.BeginTrans()
                tabutilisateur.Edit()
                tabutilisateur.Fields("cub").Value = False
                tabutilisateur.Update()
                Teleservices.UpgradeSupport.DAODBEngine_definst.CommitTrans()
            End If
            tabutilisateur.Close()

        End If
    End Sub


End Module
