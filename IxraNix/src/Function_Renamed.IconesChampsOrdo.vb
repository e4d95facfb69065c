' A module of standalone helpers that share only module-level values such as mydb, Filenameini,
' SaveToolbarSubKey_doc, varnomdoc and g_file. The helpers map a numeric code to an embedded icon,
' insert images into a rich text box through the clipboard, and probe the DAO database by opening
' its tables. Others write a name into another program's INI file, add or remove a per-user Run
' registry value, pull a number out of text, append to a log and resolve an INI path under
' c:\FISI. Ajout_champs_S_Ordo calls checkFieldExist before changing the S_Ordo schema.
' OpenStart's removal branch uses the value name that its start branch stores in
' SaveToolbarSubKey_doc.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.FileIO
Imports System.Data.SqlClient
Imports Microsoft.Win32
Imports System.IO
Imports System.Linq
Imports System.Reflection
Imports System.Runtime.InteropServices
Imports System.Runtime.InteropServices.ComTypes
Imports System.Runtime.CompilerServices
Imports System.ComponentModel
Imports System.Net.Http

Imports Teleservices.StringUtil
Imports System.Drawing.Printing


Partial Module Function_Renamed

    Public Function Get_resouces_ico(ByVal Num_ico As String) As Icon
        ' The main form's icon is the default, so any code outside 100 to 129 returns it
        ' unchanged.
        Get_resouces_ico = MDIForm1.Icon
        ' Option Strict is Off, so each string-to-number comparison converts Num_ico to a number:
        ' "100" matches Case 100, while a non-numeric string throws.
        Select Case Num_ico

            Case 100
                Get_resouces_ico = My.Resources.ico100
            Case 101
                Get_resouces_ico = My.Resources.ico101

            Case 102
                Get_resouces_ico = My.Resources.ico102
            Case 103
                Get_resouces_ico = My.Resources.ico103

            Case 104
                Get_resouces_ico = My.Resources.ico104
            Case 105
                Get_resouces_ico = My.Resources.ico105

            Case 106
                Get_resouces_ico = My.Resources.ico106
            Case 107
                Get_resouces_ico = My.Resources.ico107

            Case 108
                Get_resouces_ico = My.Resources.ico108
            Case 109
                Get_resouces_ico = My.Resources.ico109

            Case 110
                Get_resouces_ico = My.Resources.ico110
            Case 111
                Get_resouces_ico = My.Resources.ico111

            Case 112
                Get_resouces_ico = My.Resources.ico112
            Case 113
                Get_resouces_ico = My.Resources.ico113

            Case 114
                Get_resouces_ico = My.Resources.ico114
            Case 115
                Get_resouces_ico = My.Resources.ico115

            Case 116
                Get_resouces_ico = My.Resources.ico116
            Case 117
                Get_resouces_ico = My.Resources.ico117

            Case 118
                Get_resouces_ico = My.Resources.ico118
            Case 119
                Get_resouces_ico = My.Resources.ico119

            Case 120
                Get_resouces_ico = My.Resources.ico120
            Case 121
                Get_resouces_ico = My.Resources.ico121

            Case 122
                Get_resouces_ico = My.Resources.ico122
            Case 123
                Get_resouces_ico = My.Resources.ico123

            Case 124
                Get_resouces_ico = My.Resources.ico124
            Case 125
                Get_resouces_ico = My.Resources.ico125

            Case 126
                Get_resouces_ico = My.Resources.ico126
            Case 127
                Get_resouces_ico = My.Resources.ico127

            Case 128
                Get_resouces_ico = My.Resources.ico128
            Case 129
                Get_resouces_ico = My.Resources.ico129


        End Select
    End Function

    ''' <summary>
    ''' The image goes in at the box's current caret by way of a clipboard paste. Only the
    ''' clipboard's text is saved and restored, so other clipboard formats are lost. When no text
    ''' was held, the image stays on the clipboard. Any error is swallowed.
    ''' </summary>
    Public Sub add_pictures_to_rtb(ByVal pic As System.Drawing.Image, ByRef rtb As RichTextBox, ByVal index As Integer)

        Try
            Dim presPres As String = System.Windows.Forms.Clipboard.GetText

            System.Windows.Forms.Clipboard.SetImage(pic)
            rtb.Paste()
            ' An empty saved text means there is nothing to put back.
            If presPres.Length = 0 Then
            Else
                System.Windows.Forms.Clipboard.SetText(presPres)
            End If

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Both recordsets are closed at once because this is only a probe: True means both tables
    ''' could be opened as snapshots, and any exception from either gives False.
    ''' </summary>
    Public Function Base_patient_Open() As Boolean

        Base_patient_Open = True
        Try
            Dim R3 As DAO.Recordset
            Dim R4 As DAO.Recordset
            R3 = mydb.OpenRecordset("select * from patient", DAO.RecordsetTypeEnum.dbOpenSnapshot, dbOptions)
            R3.Close()
            R4 = mydb.OpenRecordset("select * from utilisateurs", DAO.RecordsetTypeEnum.dbOpenSnapshot, dbOptions)
            R4.Close()

        Catch ex As Exception
            Base_patient_Open = False
        End Try


    End Function

    ''' <summary>
    ''' A nonblank name goes to [out] resultnew when liendde is "yes", its default when the key is
    ''' absent; otherwise the value is set to empty. Both branches write to the same DDEclient.ini.
    ''' </summary>
    Public Sub MAJ_DDE_AG(ByVal nomprenom As String)

        Dim sRet As String, iRetLen As Integer

        sRet = Space(255)
        ' The buffer holds 255 spaces, but 250 is passed as its size, and the returned character
        ' count trims the buffer to the value actually read.
        iRetLen = DeclareCS32.GetPrivateProfileString("AG2035", "liendde", "yes", sRet, 250, Filenameini)
        sRet = Left$(sRet, iRetLen)

        If sRet = "yes" And Trim(nomprenom) <> "" Then

            sRet = Space(255)
            iRetLen = DeclareCS32.GetPrivateProfileString("Toolbar", "ag2035pathexe", "", sRet, 250, Filenameini)
            sRet = Left$(sRet, iRetLen)
            sRet = RecupererPath(sRet)
            ' The file name is appended to what RecupererPath returns, and no separator is added
            ' here.
            sRet = sRet + "DDEclient.ini"
            iRetLen = DeclareCS32.WritePrivateProfileString("out", "resultnew", Trim(nomprenom), sRet)

        Else
            sRet = Space(255)
            iRetLen = DeclareCS32.GetPrivateProfileString("Toolbar", "ag2035pathexe", "", sRet, 250, Filenameini)
            sRet = Left$(sRet, iRetLen)
            sRet = RecupererPath(sRet)
            sRet = sRet + "DDEclient.ini"
            iRetLen = DeclareCS32.WritePrivateProfileString("out", "resultnew", "", sRet)
        End If


    End Sub

    Public Sub form_presentation_TopMost(l_bool As Boolean)

    End Sub


    ''' <summary>
    ''' Closing a DAO recordset removes it from Recordsets, so the loop runs from the last index
    ''' down. An ascending loop would shift later items into closed slots and skip them or run past
    ''' the end.
    ''' </summary>
    Public Sub Close_All_recordset(ByRef LBD As DAO.Database)

        Dim i As Integer
        For i = LBD.Recordsets.Count - 1 To 0 Step -1
            LBD.Recordsets.Item(i).Close()
        Next

    End Sub


    ''' <summary>
    ''' With l_start True, the path (or this executable when l_path is empty) is registered under
    ''' the current user's Run key. The registry is written only when the stored path differs. With
    ''' l_start False, the value is deleted.
    ''' </summary>
    Public Sub OpenStart(l_start As Boolean, l_path As String)

        If l_start = True Then

            If l_path = "" Then
                l_path = Application.ExecutablePath
            End If

            ' Only the last 10 characters are kept: if delspace gives "ABCDEFGHIJKL", the value
            ' name is "IxranixBarre_CDEFGHIJKL". Names sharing their last 10 characters therefore
            ' share one value.
            SaveToolbarSubKey_doc = "IxranixBarre_" & Right(delspace(Trim(varnomdoc)), 10)
            ' A missing value returns the "" default, and a missing key returns Nothing, which
            ' CStr turns into "". Either way the path differs and is written.
            Dim l_actual_path As String = CStr(Registry.GetValue("HKEY_CURRENT_USER\Software\Microsoft\Windows\CurrentVersion\Run", SaveToolbarSubKey_doc, ""))
            If l_actual_path <> l_path Then
                Registry.SetValue("HKEY_CURRENT_USER\Software\Microsoft\Windows\CurrentVersion\Run", SaveToolbarSubKey_doc, l_path)
            End If
        Else

            Dim myRegistry As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Run", True)
            ' The removal uses whatever name SaveToolbarSubKey_doc already holds; that name is
            ' only built in the start branch. Passing False means a missing value raises no error,
            ' and a missing Run key (OpenSubKey gives Nothing) raises none either.
            myRegistry?.DeleteValue(SaveToolbarSubKey_doc, False)
            myRegistry?.Close()
        End If

    End Sub
    ''' <summary>
    ''' The text is cut at its first digit and Val reads the leading number from there: "abc12.5kg"
    ''' becomes "12.5kg", giving 12.5. With no digit, Val receives the whole string, so "abc" or ""
    ''' gives 0.
    ''' </summary>
    Public Function Extract_NUM(ByVal l_str As String) As Single
        Dim j As Integer
        For j = 1 To Len(l_str)
            If (IsNumeric(Mid(l_str, j, 1))) Then

                l_str = Mid(l_str, j)
                Exit For

            End If
        Next j
        Return Val(l_str)

    End Function

    ''' <summary>
    ''' txt is ByRef, so an empty message is also replaced in the caller's variable. Each call
    ''' appends the time and the text, each preceded by CR LF, and any error is swallowed.
    ''' </summary>
    Public Sub writelogFM(ByRef txt As String)
        Try
            If txt = "" Then
                txt = " Aucune modification effectuée"
            End If
            FileOpen(1, Trim(Application.StartupPath & "\fisidev.log"), OpenMode.Append, OpenAccess.Default, OpenShare.Shared)
            PrintLine(1, Chr(13) & Chr(10) & Now())
            PrintLine(1, Chr(13) & Chr(10) & txt)
            FileClose(1)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' The path is "c:\FISI\" plus the name when the file is there. Otherwise the file is copied
    ''' there from the Windows folder if it exists there. If neither applies, or the copy throws,
    ''' the bare name is returned unchanged.
    ''' </summary>
    Public Function Get_Path_Ini(ByVal fileini As String) As String
        Dim sRet As String, iRetLen As Integer
        sRet = Space(255)

        If (File.Exists("c:\FISI\" & fileini) = False) Then

            Try
                Dim filenameini_tmp As String = ""
                filenameini_tmp = Environment.GetFolderPath(Environment.SpecialFolder.Windows)
                filenameini_tmp = Path.Combine(filenameini_tmp, fileini)
                If System.IO.File.Exists(filenameini_tmp) = True Then
                    File.Copy(filenameini_tmp, "c:\FISI\" & fileini)
                    fileini = "c:\FISI\" & fileini
                End If

            Catch ex As Exception

            End Try
        Else
            fileini = "c:\FISI\" & fileini
        End If
        Return fileini
    End Function

    Public Function ajout_chaine(str1 As String, str2 As String, sepa As String) As String

        ' With str1 empty, str2 is returned alone. ("a", "b", ";") gives "a;b", and ("", "b", ";") gives
        ' "b".
        If str1 <> "" Then
            Return (str1 & sepa & str2)
        Else
            Return (str2)
        End If

    End Function

    ''' <summary>
    ''' Names are compared in upper case, so "Urgence" matches "URGENCE". An unknown table_name
    ''' makes TableDefs throw rather than return False.
    ''' </summary>
    Private Function checkFieldExist(ByVal field_name As String, ByVal table_name As String, ByVal dbase As DAO.Database) As Boolean

        For Each fld As DAO.Field In dbase.TableDefs(table_name).Fields
            If fld.Name.ToUpper() = field_name.ToUpper() Then
                Return True
            End If
        Next
        Return False

    End Function
    ''' <summary>
    ''' g_file is drawn as text wrapped inside the margin rectangle. HasMorePages is left False, so
    ''' printing stops after this one page.
    ''' </summary>
    Private Sub PrintPageHandler(sender As Object, e As PrintPageEventArgs)
        Using f As Font = New Font(New FontFamily("Arial"), 12, FontStyle.Bold, GraphicsUnit.Pixel)
            e.Graphics.DrawString(g_file, f, Brushes.Black, CType(e.MarginBounds, RectangleF))
        End Using
    End Sub
    Public Function vérifier_si_fichier_lecture_seule(ByVal file As String) As Boolean
        vérifier_si_fichier_lecture_seule = False
        ' The parameter named file hides the File class, so System.IO.File is written out in full.
        ' A missing file gives False.
        If System.IO.File.Exists(file) Then
            Dim attr As Long = GetAttr(file)
            If ((attr And FileAttribute.ReadOnly) = FileAttribute.ReadOnly) Then
                vérifier_si_fichier_lecture_seule = True
            End If
        End If
    End Function
    ''' <summary>
    ''' Each of five columns is added to S_Ordo only when checkFieldExist reports it absent, so
    ''' running this again changes nothing once all five exist. Appending to the Fields of a stored
    ''' TableDef alters the table in the database.
    ''' </summary>
    Private Sub Ajout_champs_S_Ordo()
        Dim t_def As DAO.TableDef
        Dim t_field As DAO.Field

        If (checkFieldExist("pharmacie", "S_Ordo", mydb) = False) Then

            ' The TableDef is fetched again in each block, so each check and append works against
            ' the table as the earlier blocks left it.
            t_def = mydb.TableDefs("S_Ordo")
            t_field = t_def.CreateField("pharmacie")
            t_field.Type = DAO.DataTypeEnum.dbText
            t_field.Size = 255
            t_field.Required = False
            t_field.DefaultValue = ""
            t_def.Fields.Refresh()
            t_def.Fields.Append(t_field)
            mydb.TableDefs.Refresh()

        End If

        If (checkFieldExist("Consentement", "S_Ordo", mydb) = False) Then

            t_def = mydb.TableDefs("S_Ordo")
            t_field = t_def.CreateField("Consentement")
            t_field.Type = DAO.DataTypeEnum.dbBoolean

            t_field.Size = 3
            t_field.Required = False
            t_field.DefaultValue = ""
            t_def.Fields.Refresh()
            t_def.Fields.Append(t_field)
            mydb.TableDefs.Refresh()

        End If

        If (checkFieldExist("Urgence", "S_Ordo", mydb) = False) Then

            t_def = mydb.TableDefs("S_Ordo")
            t_field = t_def.CreateField("Urgence")
            t_field.Type = DAO.DataTypeEnum.dbBoolean

            t_field.Size = 3
            t_field.Required = False
            t_field.DefaultValue = ""
            t_def.Fields.Refresh()
            t_def.Fields.Append(t_field)
            mydb.TableDefs.Refresh()

        End If

        If (checkFieldExist("EstEnRapportAccident", "S_Ordo", mydb) = False) Then

            t_def = mydb.TableDefs("S_Ordo")
            t_field = t_def.CreateField("EstEnRapportAccident")
            t_field.Type = DAO.DataTypeEnum.dbBoolean
            t_field.Required = False
            t_field.DefaultValue = False
            t_def.Fields.Refresh()
            t_def.Fields.Append(t_field)
            mydb.TableDefs.Refresh()

        End If

        If (checkFieldExist("EstEnRapportPrev", "S_Ordo", mydb) = False) Then

            t_def = mydb.TableDefs("S_Ordo")
            t_field = t_def.CreateField("EstEnRapportPrev")
            t_field.Type = DAO.DataTypeEnum.dbBoolean
            t_field.Required = False
            t_field.DefaultValue = False
            t_def.Fields.Refresh()
            t_def.Fields.Append(t_field)
            mydb.TableDefs.Refresh()

        End If

    End Sub

End Module
