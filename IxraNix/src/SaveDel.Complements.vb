Option Strict Off
Option Explicit On

Imports DAO

' The saves of SaveDel that the screens call and that no other file holds: the size and place
' of a window, the widths of a list's columns, and the prescription asked for when its screen
' closes.
Partial Module SaveDel

    ''' <summary>Keeps, in the section l_section of the user ini, the size, place, state and colour of a window (what loadsize and loadsizeform read back).</summary>
    Public Sub savesize(ByVal l_largeur As Integer, ByVal l_hauteur As Integer, ByVal l_haut As Integer, ByVal l_gauche As Integer, ByVal l_etat As Integer, ByVal l_couleur As Integer, ByVal l_section As String)
        If l_section = "" Then Exit Sub
        WritePrivateProfileString(l_section, "width", CStr(l_largeur), Filenameini)
        WritePrivateProfileString(l_section, "height", CStr(l_hauteur), Filenameini)
        WritePrivateProfileString(l_section, "top", CStr(l_haut), Filenameini)
        WritePrivateProfileString(l_section, "left", CStr(l_gauche), Filenameini)
        WritePrivateProfileString(l_section, "Windowstate", CStr(l_etat), Filenameini)
        WritePrivateProfileString(l_section, "color", "&H" & Strings.Right("00000000" & Hex(l_couleur), 8), Filenameini)
    End Sub

    ''' <summary>Keeps the widths of the list's columns ("120;80;200"), as loadsizecol reads them.</summary>
    Public Sub savesizecol(ByVal l_listview As ListView, ByVal l_section As String, Optional ByVal l_cle As String = "LV_cols_width")
        Dim largeurs As New List(Of String)
        For Each c As ColumnHeader In l_listview.Columns
            largeurs.Add(CStr(c.Width))
        Next
        WritePrivateProfileString(l_section, l_cle, String.Join(";", largeurs), Filenameini)
    End Sub

    ''' <summary>Keeps the widths of the grid's columns, as loadsizecol_datagrid reads them.</summary>
    Public Sub savesizecol_datagrid(ByVal l_grille As DataGridView, ByVal l_section As String, Optional ByVal l_cle As String = "LV_cols_width")
        Dim largeurs As New List(Of String)
        For Each c As DataGridViewColumn In l_grille.Columns
            largeurs.Add(CStr(c.Width))
        Next
        WritePrivateProfileString(l_section, l_cle, String.Join(";", largeurs), Filenameini)
    End Sub

    ''' <summary>
    ''' Saves the prescription being written as a new prescription of the patient (its text, its
    ''' rich text, the prescriber and the date), attaches the objects created on it, and saves its
    ''' structured part when shown. Returns True when the save is refused (the screen stays open).
    ''' </summary>
    Public Function saveordonnance() As Boolean
        If vardemo <> 0 AndAlso Val(identgene) > 100 Then
            MsgBox("Enregistrement refusé !" + vbCrLf + vbCrLf + "Vous avez atteint le nombre limite de " + "patients autorisés par cette version.", MsgBoxStyle.Critical, "Attention")
            Return True
        End If
        If Val(identgene) <= 0 Then Return False
        Try
            Dim rs As Recordset = mydb.OpenRecordset("select * from ordonnance where ordonnance.identordonnance = -1", RecordsetTypeEnum.dbOpenDynaset, dbOptions)
            DAODBEngine_definst.BeginTrans()
            rs.AddNew()
            rs.Fields("identifiant").Value = Val(identgene)
            rs.Fields("Texte").Value = Form4ord.ordonnance.Text
            rs.Fields("Rtf").Value = Form4ord.ordonnance.Rtf
            ' The date and the second part as Form4ord's own save writes them (Combodateordo lists by date).
            rs.Fields("Date").Value = Form4ord.Text1.Value
            If Trim(Form4ord.ordo2.Text) <> "" Then
                rs.Fields("texte2").Value = Form4ord.ordo2.Text
                rs.Fields("rtf2").Value = Form4ord.ordo2.Rtf
            End If
            rs.Fields("consultant").Value = varconsultant
            rs.Fields("Datemaj").Value = Now.ToString("dd/MM/yyyy HH:mm:ss")
            rs.Update()
            rs.Close()
            DAODBEngine_definst.CommitTrans()
            Dim qd As QueryDef = mydb.CreateQueryDef("", "PARAMETERS pIdent Long; select max(identordonnance) as dernier from ordonnance where identifiant = pIdent")
            qd.Parameters("pIdent").Value = CLng(Val(identgene))
            rs = qd.OpenRecordset(RecordsetTypeEnum.dbOpenSnapshot, dbOptions)
            Dim nouveau As Integer = CInt(Val(fonctionsCommunes.videsinull(rs.Fields("dernier"))))
            rs.Close()
            OBJET.createobjet(nouveau, 0, "ordonnance")
            If Form4ord.Os.Visible Then saveordostruct(nouveau)
            majdategene(identgene)
            Return False
        Catch ex As Exception
            Divers.Log("saveordonnance : " & ex.Message)
            MsgBox("L'ordonnance n'a pas pu être enregistrée." & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, "IxraNix")
            Return True
        End Try
    End Function

End Module

' The deletions and checks of SaveDel that its other parts call.
Partial Module SaveDel

    ''' <summary>Before a file is saved, its dates are written in full (dd/MM/yyyy).</summary>
    Public Sub checkdate()
        Try
            If IsDate(Form2.dnaiss.Text) Then Form2.dnaiss.Text = CDate(Form2.dnaiss.Text).ToString("dd/MM/yyyy")
        Catch ex As Exception
            Divers.Log("checkdate : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the patient's file, after a confirmation, with what belongs to it: his
    ''' consultations, prescriptions, letters, reports, received documents, objects, long-term
    ''' illnesses and family links.
    ''' </summary>
    Public Sub deldossier()
        If Val(identgene) <= 0 Then Exit Sub
        If Not controle_droit("Form2", "Suppression") Then Exit Sub
        Title = "suppression"
        Msg = "Attention, le dossier de " & Trim(Form2.nom.Text) & " " & Trim(Form2.Prenom.Text) & " va être supprimé avec tout son contenu !"
        DgDef = 305
        Response = MsgBox(Msg, DgDef, Title)
        If Response = MsgBoxResult.Cancel Then Exit Sub
        Dim id As Long = CLng(Val(identgene))
        Try
            DBEngine.BeginTrans()
            For Each t As String In {"consultation", "ordonnance", "courrier", "cro", "correspondance", "tld"}
                If VerifierExistanceTable(mydb, t) Then supprimer_du_patient(id, "delete from " & t & " where identifiant = pIdent")
            Next
            If VerifierExistanceTable(mydb, "objet") Then supprimer_du_patient(id, "delete from objet where identpatient = pIdent")
            If VerifierExistanceTable(mydb, "famille_lien") Then supprimer_du_patient(id, "delete from famille_lien where ident_o = pIdent or ident_d = pIdent")
            supprimer_du_patient(id, "delete from patient where identifiant = pIdent")
            DBEngine.CommitTrans()
        Catch ex As Exception
            DBEngine.Rollback()
            MsgBox("Le dossier n'a pas pu être supprimé." & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, Title)
            Exit Sub
        End Try
        identgene = "0"
        identunique = ""
        Form2.LVVM_loadList("", "")
        LISTPATIENT.griseobjet()
    End Sub

    ' Runs a delete whose patient number is the parameter pIdent.
    Private Sub supprimer_du_patient(ByVal l_id As Long, ByVal l_sql As String)
        Dim qd As QueryDef = mydb.CreateQueryDef("", "PARAMETERS pIdent Long; " & l_sql)
        qd.Parameters("pIdent").Value = l_id
        qd.Execute()
    End Sub

    ''' <summary>Saves the fees of the accounting screen (its save button).</summary>
    Public Sub savecomptabilisation()
        Formcptabilisation.enregistrer_paiement()
    End Sub

    ''' <summary>Writes on the patient's consultation of that day the acts billed and their amount.</summary>
    Public Sub save_prix_acte(ByVal l_montant As String, ByVal l_actes As String, ByVal l_date As String)
        Try
            If Val(identgene) <= 0 Or Not IsDate(l_date) Then Exit Sub
            Dim qd As QueryDef = mydb.CreateQueryDef("", "PARAMETERS pIdent Long; select * from consultation where consultation.identifiant = pIdent order by consultation.date DESC")
            qd.Parameters("pIdent").Value = CLng(Val(identgene))
            Dim rs As Recordset = qd.OpenRecordset(RecordsetTypeEnum.dbOpenDynaset, dbOptions)
            Do While Not rs.EOF
                If IsDate(fonctionsCommunes.videsinull(rs.Fields("date"))) AndAlso CDate(rs.Fields("date").Value).Date = CDate(l_date).Date Then
                    rs.Edit()
                    rs.Fields("actes").Value = Left(l_actes, 255)
                    rs.Fields("prix").Value = l_montant
                    rs.Update()
                    Exit Do
                End If
                rs.MoveNext()
            Loop
            rs.Close()
        Catch ex As Exception
            Divers.Log("save_prix_acte : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the DMP documents of the new patient so that his medical summary can be taken into
    ''' his file; False when the DMP can't be reached.
    ''' </summary>
    Public Function integrerVSM(ByVal l_avecInterface As Boolean, ByVal l_index As Integer) As Boolean
        Try
            If Not l_avecInterface Then Return False
            ouvrirRechercheDocumentsDMP()
            Return True
        Catch ex As Exception
            Divers.Log("integrerVSM : " & ex.Message)
            Return False
        End Try
    End Function

End Module
