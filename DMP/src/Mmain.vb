' Entry points for the DMP module. lancerDMP initialises the DMP interface from the ini file named
' by Filenameini, selects the patient and, depending on the ini file, shows the main form. The two
' _Interne routines follow the same pattern: they put the document path and its table and record
' identifiers into the DMP parameters, call verifierDocumentBdd, set the purpose of use
' (break-glass or normal) and then open a modal form. Log appends timestamped lines to
' TransCAM.log in the executable's folder. Option Compare Text makes every string comparison here
' case-insensitive, including the document identifiers compared after a send.
Option Compare Text

Imports DMP.dmp

Module Mmain
    Public dbf As DAO.Database
    Public dbd As DAO.Database
    Public rsfp As DAO.Recordset
    Public rsdp As DAO.Recordset
    Public rsdw As DAO.Recordset
    Public indicec As Integer
    Public noexam As String
    Public entexam As String
    '*********************************************
    '* chemin applicatif de capsdicom.mdb
    '*********************************************
    Public dbaseDMPPath             As String

    Declare Function ShellExecute Lib "shell32.dll" Alias "ShellExecuteA" (ByVal hwnd As Integer, ByVal lpOperation As String, ByVal lpFile As String, ByVal lpParameters As String, ByVal lpDirectory As String, ByVal nShowCmd As Integer) As Integer
    '*********************************************
    '* Principale.
    '*********************************************
    Public Function lancerDMP(ByVal param As String) As Boolean
        Cursor.Current = Cursors.WaitCursor

        dmpInterface.InitialiserDMP(Filenameini, True, Nothing, "")
        setDMPParameter("lps_nom", "TELTAREX")

        ' Pumps the message queue as many times as the timermain key of the DMP section says, or
        ' 10000 times when the key is absent; a value of 0 skips the wait. The count is loop
        ' iterations, not milliseconds.
        For i = 1 To DeclareCS32.GetPrivateProfileInt("DMP", "timermain", 10000, Filenameini)
            Application.DoEvents()
        Next

        ' A failed patient selection returns False at once, so the main form is never shown.
        If dmpInterface.selectionnerPatientDMP(param, True) = False Then
            Return False
        End If

        Cursor.Current = Cursors.Default

        ' Utilisation de l'argument pour afficher ou non la form
        If DeclareCS32.GetPrivateProfileInt("DMP", "formshow", 1, Filenameini) = 1 Then
            Dim frm = New frmMain()
            frm.ShowDialog()
        End If

        Return True
    End Function

    Declare Function ShowWindow Lib "user32" (ByVal hwnd As Integer, ByVal nCmdShow As Integer) As Integer

    Declare Function FindWindow Lib "user32" Alias "FindWindowA" (ByVal lpClassName As String, ByVal lpWindowName As String) As Integer

    Public Sub Log(ByRef msg As String)
        Try
            ' Builds the log path from the executable's folder and adds a backslash only when one
            ' is missing. File number 1 is hard-coded, so no other file may hold that number when
            ' Log runs; an I/O error is shown in a message box instead of being thrown.
            Dim cheminLog As String = My.Application.Info.DirectoryPath
            If Right(cheminLog, 1) <> "\" Then
                cheminLog &= "\"
            End If
            cheminLog &= "TransCAM.log"

            FileOpen(1, cheminLog, OpenMode.Append)
            PrintLine(1, Microsoft.VisualBasic.Today & " " & TimeOfDay & " :  " & msg)
            FileClose(1)
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & ex.StackTrace)
        End Try
    End Sub

    '*********************************************
    '* envoyer documents.
    '*********************************************
    Public Sub envoyerDocumentDMP_Interne(titreDocument As String, documentPath As String, idTableDocument As String, idDocumentDansTable As String, bris_de_glace As Boolean, raison_bris_de_glace As String, typeDocument As String)
        '---
        'document à envoyer
        setDMPParameter("document", documentPath) 'chemin du document
        setDMPParameter("idTableDocument", idTableDocument) 'lideduseau
        setDMPParameter("idDocumentDansTable", idDocumentDansTable) 'idtransfert

        verifierDocumentBdd(idTableDocument, idDocumentDansTable)
        Dim frm = New frmNouveauDocumentDmp

        ' The purpose of use and the break-glass reason are assigned through the
        ' frmNouveauDocumentDmp name rather than through frm, before ShowDialog; in the normal
        ' case the reason is left unchanged.
        If bris_de_glace = True Then ' ---------------------------BRIZ
            frmNouveauDocumentDmp.purposeOfUse = DMPLibrary.VIHF.tPurposeOfUse.BrizDeGlace
            frmNouveauDocumentDmp.raisonBrisDeGlace = raison_bris_de_glace
        Else
            frmNouveauDocumentDmp.purposeOfUse = DMPLibrary.VIHF.tPurposeOfUse.Normal
        End If
        '----------------------- BRIZ                 -----------------------------
        frm.titreDocument = titreDocument
        frm.typeDocument = typeDocument
        frm.ShowDialog()
        '---
        'le code suivant (et tant que faire), doit être appelé juste après une insertion de document dans le DMP
        If estNouveauPatient Then
            Dim listeDocumentsDMP As List(Of stListeDocuments) = getListeDocumentsDMP()
            If listeDocumentsDMP.Count > 1 Then
                Dim autresDocumentsDMP As String = ""
                For i As Integer = 0 To listeDocumentsDMP.Count - 1
                    Dim doc As stListeDocuments = listeDocumentsDMP(i)
                    If doc.table <> idTableDocument Or doc.ident <> idDocumentDansTable Then
                        autresDocumentsDMP &= vbCrLf & doc.titre
                    End If
                Next
                MessageBox.Show("ce patient possède d'autres documents pouvant être envoyés au DMP : " & vbCrLf & autresDocumentsDMP)

            End If
        End If
        '---

    End Sub

    '*********************************************
    '* mise à jour d'un status de document.
    '*********************************************
    Public Sub majStatutDocumentDmp_Interne(documentPath As String, idTableDocument As String, idDocumentDansTable As String, bris_de_glace As Boolean, raison_bris_de_glace As String, Optional parentForm As Form = Nothing)
        '---
        'document à envoyer
        setDMPParameter("document", documentPath) 'chemin du document
        verifierDocumentBdd(idTableDocument, idDocumentDansTable)
        setDMPParameter("idTableDocument", idTableDocument) 'lideduseau
        setDMPParameter("idDocumentDansTable", idDocumentDansTable) 'idtransfert

        '---
        Dim frm = New frmMajStatutDocument(CType(parentForm, frmDocument))
        If bris_de_glace = True Then '----------------BRIZ
            frmMajStatutDocument.purposeOfUse = DMPLibrary.VIHF.tPurposeOfUse.BrizDeGlace
            frmMajStatutDocument.raisonBrisDeGlace = raison_bris_de_glace
        Else '----------------BRIZ
            frmMajStatutDocument.purposeOfUse = DMPLibrary.VIHF.tPurposeOfUse.Normal
        End If '----------------BRIZ
        '----

        Dim document = getInfosDocumentLocal()
        ' The identifier is built as lps_oid.table.record^instance.1. For example, lps_oid A,
        ' table 3, record 42 and ancienneInstanceDocument 2 give A.3.42^2.1. This single document
        ' is the only entry the form receives in listeDocs.
        document.oid = DMPLibrary.ServicesDMP.BaseService.lps_oid & "." & idTableDocument & "." & idDocumentDansTable & "^" & ancienneInstanceDocument & ".1"
        document.nomDocument = documentPath

        frm.listeDocs.Add(document)

        frm.ShowDialog()

    End Sub

End Module
