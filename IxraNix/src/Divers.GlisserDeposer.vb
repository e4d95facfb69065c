' Imports a dropped or chosen file into one of several document tables. DragDrop_import_fichier is
' the entry point: it calls DragDrop_recup_lib to get a label, a check flag and a type. That label
' comes either straight from ini settings or from inputMSG_C, and is passed back through the
' shared v_type_MSG_C and g_MSG0..g_MSG4 globals. It then calls DragDrop_ajout_ds_table to insert
' the row and, when copying is requested, copies the file to the path that function returns.
' DragDrop_recup_lib must therefore run before the table insert, since the insert reads nothing
' else for the label.
Imports DMPa
Imports DAO
Imports Teleservices.UpgradeSupport
Imports Teleservices.RtfPrinter
Imports System.Drawing.Printing
Imports System.Data.Odbc
Imports Microsoft.Win32
Imports System.IO
Imports System.Runtime
Imports System.Diagnostics
Imports System.Text.Encoding
Imports System.Net.Security
Imports System.Security.Cryptography.X509Certificates


Partial Module Divers


    ''' <summary>
    ''' Inserts one row for the screen named in l_ecran and returns the file path stored in it. That
    ''' path is a generated name inside the screen's folder when l_copy is set, or the source path
    ''' itself otherwise. When l_bool is set it also calls add_objet with the screen's form name and
    ''' the new id.
    ''' </summary>
    Public Function DragDrop_ajout_ds_table(ByVal l_path_file As String, ByVal l_ecran As String, ByVal l_lib As String, ByVal l_bool As Boolean, ByVal l_copy As Boolean, Optional ByVal l_type As Integer = 0) As String
        Dim l_file As String
        Dim rs As Recordset
        Dim l_fichier As String
        Dim l_new As String
        Dim l_ttx As String
        Dim l_bool1 As Boolean

        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        ' A "#dd#" prefix marks a call coming from the import path; it is stripped for the Select
        ' below and re-added to the form name passed to add_objet.
        If Left(l_ecran, 4) = "#dd#" Then
            l_ecran = Microsoft.VisualBasic.Right(l_ecran, Len(l_ecran) - 4)
            l_bool1 = True
        End If
        DragDrop_ajout_ds_table = ""
        l_fichier = ""

        ' Defaults for an empty table: id 1 and a name built from the last four characters of the
        ' path, unlike the non-empty case, which uses RecupererExtension. For a screen matching no
        ' case, no row is added and this default name is returned.
        l_new = Str(1)
        l_file = "c" & varposte & "000001" & Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Trim(l_path_file), 4)

        ' Each case gets the next id as the last record's id plus one. For example, a last
        ' identcourrier of 41 gives l_new " 42" and "c" & varposte & "000042" plus the extension.
        Select Case l_ecran
            Case "certificat"
                rs = mydb.OpenRecordset(vtb_combocertif, RecordsetTypeEnum.dbOpenDynaset, dbOptions)
                If Not (rs.BOF And rs.EOF) Then
                    rs.MoveLast()
                    l_new = Str(rs.Fields("identcombocertif").Value + 1)
                    l_file = "m" & varposte & Format(rs.Fields("identcombocertif").Value + 1, "000000") & RecupererExtension(l_path_file)
                End If
                ' Without copying, the row points at the original file's location.
                If l_copy Then
                    l_file = varpathcertif & l_file
                Else
                    l_file = l_path_file
                End If

                ' The AddNew/Update pair is wrapped in a DAO transaction that is committed right
                ' after the update.
                DAODBEngine_definst.BeginTrans()

                rs.AddNew()
                rs.Fields("identcombocertif").Value = l_new
                rs.Fields("nom").Value = Microsoft.VisualBasic.Left(l_lib, 50)
                rs.Fields("NomFichier").Value = l_file
                rs.Update()
                DAODBEngine_definst.CommitTrans()

                rs.Close()
                l_fichier = "Form5cer"

            ' "certifcourrier" writes to the courrier table but reports the certificate form,
            ' Form5cer, to add_objet.
            Case "courrier", "certifcourrier"
                rs = mydb.OpenRecordset("courrier", RecordsetTypeEnum.dbOpenDynaset, dbOptions)
                If Not (rs.BOF And rs.EOF) Then
                    rs.MoveLast()
                    l_new = Str(rs.Fields("identcourrier").Value + 1)

                    l_file = "c" & varposte & Format(rs.Fields("identcourrier").Value + 1, "000000") & RecupererExtension(l_path_file)
                End If
                If l_copy Then
                    l_file = varpathcou & l_file
                Else
                    l_file = l_path_file
                End If
                If Not (rs.BOF And rs.EOF) Then rs.MoveFirst()
                l_ttx = findexename(l_path_file)

                DAODBEngine_definst.BeginTrans()

                rs.AddNew()
                rs.Fields("identcourrier").Value = l_new
                rs.Fields("Identifiant").Value = identgene

                rs.Fields("nom").Value = Microsoft.VisualBasic.Left(l_lib, 50)

                rs.Fields("NomFichier").Value = l_file
                rs.Fields("ttx").Value = l_ttx
                rs.Fields("Date").Value = Format(Now(), "dd/MM/yyyy")
                rs.Fields("Datemaj").Value = Format(Now(), "dd/MM/yyyy HH:mm:ss")
                rs.Fields("consultant").Value = varconsultant
                rs.Update()

                DAODBEngine_definst.CommitTrans()
                rs.Close()
                ' The form name picks which screen add_objet is told about; "certificat" uses
                ' Form5cer too.
                If l_ecran = "courrier" Then
                    l_fichier = "Form7cou"
                Else
                    l_fichier = "Form5cer"
                End If

            Case "cro"
                rs = mydb.OpenRecordset(l_ecran, RecordsetTypeEnum.dbOpenDynaset, dbOptions)
                If Not (rs.BOF And rs.EOF) Then
                    rs.MoveLast()
                    l_new = Str(rs.Fields("identcro").Value + 1)
                    l_file = "c" & varposte & Format(rs.Fields("identcro").Value + 1, "000000") & RecupererExtension(l_path_file)
                End If
                If l_copy Then
                    l_file = varpathcro & l_file
                Else
                    l_file = l_path_file
                End If
                l_ttx = findexename(l_path_file)

                DAODBEngine_definst.BeginTrans()

                rs.AddNew()
                rs.Fields("identcro").Value = l_new
                rs.Fields("Identifiant").Value = identgene
                rs.Fields("nom").Value = Microsoft.VisualBasic.Left(l_lib, 50)
                rs.Fields("NomFichier").Value = l_file
                rs.Fields("ttx").Value = l_ttx
                rs.Fields("Date").Value = Format(Now(), "dd/MM/yyyy")
                rs.Fields("Datemaj").Value = Format(Now(), "dd/MM/yyyy HH:mm:ss")
                rs.Fields("consultant").Value = varconsultant
                rs.Update()
                DAODBEngine_definst.CommitTrans()
                rs.Close()
                l_fichier = "Form8cro"
            ' Correspondance differs from the other tables: it keeps up to 100 characters of the
            ' label, stores the document type and has no ttx or Date column set.
            Case "correspondance", "corres"
                rs = mydb.OpenRecordset(l_ecran, RecordsetTypeEnum.dbOpenDynaset, dbOptions)
                If Not (rs.BOF And rs.EOF) Then
                    rs.MoveLast()
                    l_new = Str(rs.Fields("identcorrespondance").Value + 1)
                    l_file = "c" & varposte & Format(rs.Fields("identcorrespondance").Value + 1, "000000") & RecupererExtension(l_path_file)
                End If
                If l_copy Then
                    l_file = varrepcorres & l_file
                Else
                    l_file = l_path_file
                End If
                DAODBEngine_definst.BeginTrans()

                rs.AddNew()
                rs.Fields("identcorrespondance").Value = l_new
                rs.Fields("Identifiant").Value = identgene
                rs.Fields("nom").Value = Microsoft.VisualBasic.Left(l_lib, 100)
                rs.Fields("NomFichier").Value = l_file
                rs.Fields("Datemaj").Value = Now.ToString("dd/MM/yyyy HH:mm:ss")
                rs.Fields("consultant").Value = varconsultant
                rs.Fields("Type").Value = l_type
                rs.Update()

                DAODBEngine_definst.CommitTrans()
                rs.Close()

                l_fichier = "Form6cor"
        End Select

        ' Str(CDbl(l_new)) turns the id string back into a number and formats it again before it
        ' is handed to add_objet.
        If l_bool Then


            If l_bool1 Then
                Dim l As String = "#dd#" & l_fichier
                add_objet(l, Str(CDbl(l_new)), Now.ToString("dd/MM/yyyy"), 0)
            Else
                add_objet(l_fichier, Str(CDbl(l_new)), Now.ToString("dd/MM/yyyy"), 0)
            End If

        End If
        ' Any error from refreshing the general date for identgene is swallowed so that it never
        ' hides the row already committed.
        Try
            majdategene(identgene)
        Catch ex As Exception

        End Try

        DragDrop_ajout_ds_table = l_file
    End Function



    ''' <summary>
    ''' Returns the stored file path, or "" if the licence check fails, the label is empty, the path
    ''' does not exist or any exception occurs.
    ''' </summary>
    Public Function DragDrop_import_fichier(ByVal l_path_file As String, ByVal l_ecran As String, ByVal l_drag As Boolean, ByVal l_copy As Boolean) As String

        Try

            Dim l_fich As String
            DragDrop_import_fichier = ""

            ' The licence check flicimport applies only to drag-and-drop calls.
            If l_drag Then
                If Not flicimport() Then
                    Exit Function
                End If
            End If

            ' The type is reset first because DragDrop_recup_lib does not set it on its direct,
            ' no-prompt branch.
            v_type_MSG_C.MSG_C_type = 0
            DragDrop_recup_lib(l_ecran, l_path_file)
            Dim l_libdoc As String = Left(v_type_MSG_C.MSG_C_name, 100)
            Dim l_check As Boolean = (v_type_MSG_C.MSG_C_check <> 0)
            Dim l_TypDoc As Integer
            ' A type that lireNombre cannot read falls back to 0.
            Try : l_TypDoc = lireNombre(v_type_MSG_C.MSG_C_type) : Catch ex As Exception : l_TypDoc = 0 : End Try
            ' Dir with vbDirectory returns "" when the path names neither an existing file nor an
            ' existing folder.
            If l_libdoc = "" Or Dir(l_path_file, vbDirectory) = "" Then Exit Function
            ' The "#dd#" prefix makes DragDrop_ajout_ds_table pass a "#dd#"-marked form name to
            ' add_objet.
            l_fich = DragDrop_ajout_ds_table(l_path_file, "#dd#" & l_ecran, l_libdoc, l_check, l_copy, l_TypDoc)
            ' The copy happens only after the row is committed, so a failed copy raises the error
            ' message while the row stays in the table.
            If l_copy Then
                FileCopy(l_path_file, l_fich)
            End If
            DragDrop_import_fichier = l_fich

        Catch ex As Exception
            MsgBox("fichier invalides, copie annulée." & vbCrLf & ex.Message & vbCrLf & ex.StackTrace, vbExclamation, " Erreur : " & Err.Number)
            DragDrop_import_fichier = ""
            Exit Function
        End Try
    End Function

    ''' <summary>
    ''' Builds the label prompt for a screen into g_MSG0..g_MSG4 and then either fills v_type_MSG_C
    ''' directly or calls inputMSG_C. An unknown screen exits early without touching v_type_MSG_C.
    ''' </summary>
    Public Sub DragDrop_recup_lib(ByVal l_ecran As String, Optional ByVal l_pathfile As String = "")
        Dim l_lib As String
        Dim v_lib As Integer
        Dim l_txt As String
        Dim l_msg0 As String
        Dim l_msg4 As String
        Dim l_indique As Boolean
        l_txt = ""
        g_MSG0 = ""
        g_MSG1 = ""
        g_MSG2 = ""
        g_MSG3 = ""
        g_MSG4 = ""
        l_msg0 = ""
        l_msg4 = ""
        ' Today's date is the default date text; the courrier, cro and correspondance cases
        ' replace it with a field from their form when that form is loaded.
        l_txt = Format(Now(), "dd/MM/yyyy")

        Select Case l_ecran
            Case "certificat"

                g_MSG0 = Trim(FlashScreen.ChargerRessource(203))
                g_MSG2 = FlashScreen.ChargerRessource(208, g_MSG0)
                g_MSG4 = FlashScreen.ChargerRessource(204) & espace(g_MSG0)

                g_MSG3 = ""

                l_indique = False

            Case "courrier"

                If is_form_load("Form7cou") Then l_txt = Form7cou.ladate.Text
                g_MSG0 = FlashScreen.ChargerRessource(222) & l_txt
                g_MSG1 = FlashScreen.ChargerRessource(218)
                g_MSG2 = FlashScreen.ChargerRessource(224, g_MSG1)
                g_MSG3 = FlashScreen.ChargerRessource(225)
                g_MSG4 = FlashScreen.ChargerRessource(204) & espace(g_MSG1)

                ' The check flag starts ticked only when the screen's chkindiq ini key equals 1.
                v_lib = GetPrivateProfileInt("courrier", "chkindiq", 0, Filenameini)
                If v_lib = 1 Then l_indique = True
            Case "cro"

                If is_form_load("Form8cro") Then l_txt = Declaration.Form8cro.ladate.Text

                ' When titrecrodif is nonzero, a custom title from the ini replaces the resource
                ' text, and the date is not appended.
                v_lib = GetPrivateProfileInt("cro", "titrecrodif", 0, Filenameini)
                If v_lib <> 0 Then
                    l_lib = Space(255)
                    ' GetPrivateProfileString returns the number of characters it copied, so Left
                    ' cuts the 255-space buffer down to the actual title, "C.R.O" by default.
                    v_lib = GetPrivateProfileString("cro", "titrecro", "C.R.O", l_lib, 250, Filenameini)
                    l_lib = Microsoft.VisualBasic.Left(l_lib, v_lib)
                    g_MSG0 = l_lib & l_msg0
                    g_MSG1 = FlashScreen.ChargerRessource(388) & " " & l_lib
                Else
                    g_MSG0 = FlashScreen.ChargerRessource(223) & l_txt
                    g_MSG1 = FlashScreen.ChargerRessource(219)
                End If

                g_MSG2 = FlashScreen.ChargerRessource(224, g_MSG1)
                g_MSG3 = FlashScreen.ChargerRessource(225)
                g_MSG4 = FlashScreen.ChargerRessource(204) & espace(g_MSG1)

                v_lib = GetPrivateProfileInt("cro", "chkindiq", 0, Filenameini)
                If v_lib = 1 Then l_indique = True
            Case "correspondance", "corres"

                If is_form_load("Form6cor") Then l_txt = Form6cor.text1.Text

                ' With nomdocnomfichier = 1, the default label is the file name without its
                ' extension.
                v_lib = GetPrivateProfileInt("correspondance", "nomdocnomfichier", 0, Filenameini)
                If v_lib = 1 Then
                    g_MSG0 = System.IO.Path.GetFileNameWithoutExtension(l_pathfile)
                Else
                    g_MSG0 = FlashScreen.ChargerRessource(236) & " " & l_txt
                End If

                g_MSG1 = FlashScreen.ChargerRessource(237)
                g_MSG2 = FlashScreen.ChargerRessource(239, g_MSG1)
                g_MSG3 = FlashScreen.ChargerRessource(225)
                g_MSG4 = FlashScreen.ChargerRessource(204) & espace(g_MSG1)
                l_msg4 = vtb_correstype

                v_lib = GetPrivateProfileInt("correspondance", "chkindiq", 0, Filenameini)
                If v_lib = 1 Then l_indique = True
            Case Else
                Exit Sub
        End Select

        ' libimp defaults to 1, so a given path normally makes the file name the default label.
        v_lib = GetPrivateProfileInt("path", "libimp", 1, Filenameini)
        If v_lib = 1 And l_pathfile <> "" Then
            ' Only "correspondance" is excluded here; "corres" still gets its label replaced.
            If l_ecran <> "correspondance" Then

                ' This drops exactly four characters, so "rapport.pdf" gives "rapport" but a
                ' longer extension leaves part of it behind.
                g_MSG0 = Left(GetFileName(l_pathfile), Len(GetFileName(l_pathfile)) - 4)
            End If
            ' With nomesimp = 1 the prompt is skipped and the label and check flag are stored as
            ' they are.
            v_lib = GetPrivateProfileInt("path", "nomesimp", 0, Filenameini)
            If v_lib = 1 Then
                v_type_MSG_C.MSG_C_name = g_MSG0
                v_type_MSG_C.MSG_C_check = l_indique
                Exit Sub
            End If
        End If

        ' l_msg4 carries vtb_correstype only for correspondance and is empty otherwise.
        Call inputMSG_C(g_MSG2, g_MSG0, g_MSG3, l_indique, g_MSG4, l_msg4, Nothing)


    End Sub
End Module
