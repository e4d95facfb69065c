Option Strict Off
Option Explicit On

Imports DAO

''' <summary>
''' The objects of a patient (objet table: identobjet, identpatient, attachobjet = the screen,
''' identattach = the consultation or prescription, typeobjet, dateobjet, nomfichier,
''' commentaire) shown as icons on the consultation and prescription screens; their program and
''' caption come from typeobjet.
''' </summary>
Module OBJET

    Private Function nomEcran(ByVal l_form As String) As String
        Select Case l_form
            Case "Form3", "consultation" : Return "consultation"
            Case "Form4ord", "ordonnance" : Return "ordonnance"
            Case "Form2", "dossier", "fichedescriptive" : Return "fichedescriptive"
        End Select
        Return l_form
    End Function

    ' One icon from an objet row, with its type's program and caption.
    Private Function icone(ByVal rs As Recordset) As type_liste_ico
        Dim ico As New type_liste_ico
        ico.ident_objet = CStr(rs.Fields("identobjet").Value)
        ico.fichier_doc = Trim(fonctionsCommunes.videsinull(rs.Fields("nomfichier")))
        ico.nomcomplet = Trim(fonctionsCommunes.videsinull(rs.Fields("typeobjet")))
        ico.fichier_exe = ""
        Try
            Dim t As Recordset = mydb.OpenRecordset("select * from typeobjet where typeobjet.nomcour = """ & Replace(ico.nomcomplet, """", """""") & """ or typeobjet.nomcomplet = """ & Replace(ico.nomcomplet, """", """""") & """", RecordsetTypeEnum.dbOpenSnapshot, dbOptions)
            If Not t.EOF Then
                ico.nomcomplet = Trim(fonctionsCommunes.videsinull(t.Fields("nomcomplet")))
                ico.fichier_exe = Trim(fonctionsCommunes.videsinull(t.Fields("nomexecreate")))
            End If
            t.Close()
        Catch ex As Exception
            Divers.Log("OBJET.icone : " & ex.Message)
        End Try
        ico.fichier_icone = ico.fichier_exe
        ico.Tag = ico.ident_objet
        Return ico
    End Function

    ''' <summary>Loads the icons of the objects attached to the consultation / prescription l_attache of the current patient.</summary>
    Public Sub load_liste_icones(ByRef liste_ico() As type_liste_ico, ByVal l_attache As Integer, ByRef l_var As type_var_load, ByVal l_form As String)
        Dim liste As New List(Of type_liste_ico)
        l_var.autoload = False
        Try
            Dim rs As Recordset = mydb.OpenRecordset("select * from objet where identpatient = " & Val(identgene) & " and attachobjet = """ & nomEcran(l_form) & """ and identattach = " & l_attache & " order by identobjet", RecordsetTypeEnum.dbOpenSnapshot, dbOptions)
            Do While Not rs.EOF
                liste.Add(icone(rs))
                rs.MoveNext()
            Loop
            rs.Close()
        Catch ex As Exception
            Divers.Log("load_liste_icones : " & ex.Message)
        End Try
        liste_ico = liste.ToArray()
        l_var.nbr_ico = CShort(liste.Count)
        If liste.Count > 0 Then
            l_var.file_exe = liste(0).fichier_exe
            l_var.file_doc = liste(0).fichier_doc
        End If
    End Sub

    ''' <summary>Loads the icons of the objects created on the screen and not saved yet (their ids are in l_nouveaux(0 .. l_nombre)).</summary>
    Public Sub load_live_icones(ByRef liste_ico() As type_liste_ico, ByVal l_nouveaux() As Integer, ByVal l_nombre As Integer, ByRef l_var As type_var_load)
        Dim liste As New List(Of type_liste_ico)
        Try
            If l_nouveaux IsNot Nothing Then
                For i As Integer = 0 To Math.Min(l_nombre, l_nouveaux.Length - 1)
                    If l_nouveaux(i) > 0 Then
                        Dim rs As Recordset = mydb.OpenRecordset("select * from objet where identobjet = " & l_nouveaux(i), RecordsetTypeEnum.dbOpenSnapshot, dbOptions)
                        If Not rs.EOF Then liste.Add(icone(rs))
                        rs.Close()
                    End If
                Next
            End If
        Catch ex As Exception
            Divers.Log("load_live_icones : " & ex.Message)
        End Try
        liste_ico = liste.ToArray()
        l_var.nbr_ico = CShort(liste.Count)
    End Sub

    ''' <summary>Attaches the new objects of the screen l_ecran to the record l_ident just saved.</summary>
    Public Sub createobjet(ByVal l_ident As Integer, ByVal l_hwnd As Integer, ByVal l_ecran As String)
        Try
            Dim nouveaux() As Integer = If(l_ecran = "ordonnance", arraynewobjetordo, arraynewobjetconsult)
            If nouveaux Is Nothing Then Exit Sub
            For Each id In nouveaux
                If id > 0 Then mydb.Execute("update objet set identattach = " & l_ident & ", attachobjet = """ & l_ecran & """ where identobjet = " & id)
            Next
        Catch ex As Exception
            Divers.Log("createobjet : " & ex.Message)
        End Try
    End Sub

    ''' <summary>Removes the icons shown in the panel.</summary>
    Public Sub clear_liste_icones(ByVal l_panel As Panel)
        If l_panel Is Nothing Then Exit Sub
        For Each c As Control In l_panel.Controls.OfType(Of Control).ToList()
            If TypeOf c Is PictureBox OrElse TypeOf c Is Button Then
                l_panel.Controls.Remove(c)
                c.Dispose()
            End If
        Next
    End Sub

    ''' <summary>Deletes an object of the patient; with l_fichier (-1) its document file goes too.</summary>
    Public Sub del_un_objet(ByVal l_ident As Object, ByVal l_fichier As Integer)
        Try
            Dim rs As Recordset = mydb.OpenRecordset("select * from objet where identobjet = " & Val(l_ident), RecordsetTypeEnum.dbOpenDynaset, dbOptions)
            If Not rs.EOF Then
                Dim doc As String = Trim(fonctionsCommunes.videsinull(rs.Fields("nomfichier")))
                rs.Delete()
                If l_fichier <> 0 AndAlso doc <> "" AndAlso System.IO.File.Exists(doc) Then System.IO.File.Delete(doc)
            End If
            rs.Close()
        Catch ex As Exception
            Divers.Log("del_un_objet : " & ex.Message)
        End Try
    End Sub

    ''' <summary>The tip of an object's icon: its type, its date and its comment.</summary>
    Public Function load_tooltip_objet(ByVal l_ident As Object) As String
        Try
            Dim rs As Recordset = mydb.OpenRecordset("select * from objet where identobjet = " & Val(l_ident), RecordsetTypeEnum.dbOpenSnapshot, dbOptions)
            Dim texte As String = ""
            If Not rs.EOF Then
                texte = Trim(fonctionsCommunes.videsinull(rs.Fields("typeobjet"))) & " " & Trim(fonctionsCommunes.videsinull(rs.Fields("dateobjet")))
                Dim commentaire As String = Trim(fonctionsCommunes.videsinull(rs.Fields("commentaire")))
                If commentaire <> "" Then texte &= vbCrLf & commentaire
            End If
            rs.Close()
            Return texte
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>Draws the objects options that need an open screen: the screen's objects are shown again.</summary>
    Public Sub controlobjet(ByVal l_form As String)
        Try
            Select Case l_form
                Case "Form2", "dossier" : Form2.l_controlobjet()
                Case "Form4ord", "ordonnance" : Form4ord.l_controlobjet()
            End Select
            initmenuobjet()
        Catch ex As Exception
            Divers.Log("controlobjet : " & ex.Message)
        End Try
    End Sub

End Module
