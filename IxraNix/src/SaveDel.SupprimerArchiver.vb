' Deletes prescriptions and archives or unarchives patient records in the database through DAO,
' driven either by the active MDI form or by direct calls. supprimer resets vardel to 0 and sends
' control to the delete routine that matches the active child form, so delordonnance asks for
' confirmation. delordonnance removes each prescription row of record identgene, and first each
' linked S_Ordo entry through S_SupprimerOrdonnance, all inside one transaction. gere_archive sets
' the patient archive flag in a transaction, updates the record date, then reloads the Form2 list.
Imports IxraNix.S_General
Imports Vitale_declaration
Imports IxraNix.S_Extension
Imports IxraNix.S_Security
Imports IxraNix.S_Vitale
Imports IxraNix.FunctionThread
Imports System.Net.Http
Imports IxraNix.OcrUpdate_Declaration
Imports S_Scan = IxraNix.S_ExtensionScan
Partial Module SaveDel
    'cette classe correspond a la partie de programe concernant les suppressions, insertions en base'


    Public Sub delordonnance()
        Dim l_rsmaj As DAO.Recordset


        If vardel = 0 Then
            Title = "suppression"
            Msg = "Attention, cet ordonnance va être supprimée !"

            ' 305 is OK/Cancel with the exclamation icon and Cancel as the default button (1 + 48
            ' + 256), so pressing Enter cancels.
            DgDef = 305

            Response = MsgBox(Msg, DgDef, Title)
            'savegeneral valable pour tout les cas de figure
            If Response = vbCancel Then Exit Sub
        End If
            Msg = "select * from ordonnance where identifiant = " & Val(identgene)

            l_rsmaj = mydb.OpenRecordset(Msg, DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)

            ' BOF and EOF both true means no prescription row matched, so nothing is deleted and
            ' no transaction is opened.
            If l_rsmaj.BOF And l_rsmaj.EOF Then

                l_rsmaj.Close()
            Else


                l_rsmaj.MoveFirst()
                DBEngine.BeginTrans()
                Do While l_rsmaj.EOF = False

                    ' Only the first S_Ordo row that matches the prescription's identordonnance is
                    ' passed on, with "P", before the parent row is deleted.
                    Dim rs As DAO.Recordset = mydb.OpenRecordset("select * from S_Ordo where idordosimple = " & l_rsmaj.Fields("identordonnance").Value, DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)

                    If Not rs.EOF Then
                        S_SupprimerOrdonnance(mydb, rs.Fields("id").Value, varconsultant, "P")
                    End If
                    rs.Close()

                    ' After Delete there is no current row, so MoveNext is needed to reach the
                    ' next match.
                    l_rsmaj.Delete()
                    l_rsmaj.MoveNext()

                Loop

                DBEngine.CommitTrans()
                l_rsmaj.Close()
            End If

    End Sub
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

    ' vardel : si = 0 --> affichage message sup

    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    'cette fonction est appele par un générique de suppression
    'elle est au niveau de la feuille concernée par l'action
    Public Sub supprimer()
        ' Zero makes the delete routines ask for confirmation; a form name not listed falls
        ' through and nothing is deleted.
        vardel = 0
        Select Case MDIForm1.ActiveMdiChild.Name
            Case "Form2", "dossier"      'effacer un dossier
                deldossier()

            Case "Form3", "consultation" 'effacer une consultation
                delconsultation()

            Case "Form4ord", "ordonnance" 'effacer une ordonnance
                delordonnance()

            Case "Form7cou", "courrier" 'effacer un courrier
                delcourrier()


        End Select
    End Sub


    Public Sub gere_archive(l_index As Integer, Optional l_ident As Integer = 0, Optional l_message As Boolean = True)
        Dim l_vsqlstr As String = ""
        Dim l_trans As Boolean = False
        ' Index 0 sets archivage to true and 1 sets it to false; l_vsqlstr holds the verb used in
        ' the title and the question.
        Select Case l_index
            Case 0
                sqlstr = "update distinctrow patient set patient.archivage =true"
                l_vsqlstr = "archiver"
            Case 1
                sqlstr = "update distinctrow patient set patient.archivage =false"
                l_vsqlstr = "désarchiver"
        End Select

        ' An l_ident of 0 means the selected dossier, identgene; any other value is the identifier
        ' passed from the list.
        If l_ident = 0 Then
            'Dossier selectionné
            sqlstr = sqlstr & " where patient.identifiant=" & Val(identgene)
        Else
            'par code via la liste
            sqlstr = sqlstr & " where patient.identifiant=" & Trim(l_ident)
        End If

        If l_message = True Then
            Title = majfirst(l_vsqlstr)
            Msg = "Voulez vous " & l_vsqlstr & " le dossier du patient " & Form2.nom.Text & " " & Form2.Prenom.Text & " ?"
            ' 52 is Yes/No with the exclamation icon (4 + 48).
            DgDef = 52
            Response = MsgBox(Msg, DgDef, Title)
            'savegeneral valable pour tout les cas de figure
            If Response = vbNo Then Exit Sub
        End If

        On Error GoTo error_save
        DBEngine.BeginTrans()
        ' The flag lets the error handler roll back only when a transaction is actually open.
        l_trans = True
        mydb.Execute(sqlstr, dbOptions)
        DBEngine.CommitTrans()
        l_trans = False
        Application.DoEvents()
        If l_message = False Then
            ' Without a prompt, the date is updated on the record that was changed, or on
            ' identgene when l_ident is 0.
            majdategene(If(l_ident = 0, identgene, CStr(l_ident)))
        Else
            majdategene(identgene)
            ' From here on, errors in the screen refresh jump to suite and resume at the next
            ' line, so they never show the save error message.
            On Error GoTo suite

            Form2.Command3D3.Focus()
            'rafraichir l'affichage
            Dim l_nom As Object
            ' With all three search fields empty, the list reloads from vnomini; a "*" tag on
            ' Command3D3 then overrides either choice.
            If Form2.recherche.Text = "" And Form2.recherche2.Text = "" And Form2.Labelacoch.Text = "" Then
                l_nom = vnomini
            Else
                l_nom = Form2.recherche.Text
            End If
            'cas ou recherche tout
            If Form2.Command3D3.Tag = "*" Then
                l_nom = "*"
            End If
            Form2.LVVM_loadList(l_nom, "")
            Form2.LVVM_Affiche_Fiche("0")
        End If


        Exit Sub
error_save:
        ' Rollback runs only if the failure came between BeginTrans and CommitTrans.
        If l_trans Then DBEngine.Rollback()
        MsgBox("Une erreur est intervenue:" & vbCrLf & "'" & Err.Description & " N° " & Err.Number & "'" & vbCrLf & "Opération annulé.", vbCritical, "Attention")
        Exit Sub
suite:
        Resume Next
    End Sub


End Module
