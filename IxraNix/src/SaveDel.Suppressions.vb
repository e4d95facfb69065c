' Restores a form's saved size and position from the ini file and checks a form's position against
' screen work areas. It also saves or deletes rows keyed by the global identgene in the DAO
' database mydb. The save and delete routines build their SQL in the shared module-level Msg
' string. Inserts and deletes run inside DAODBEngine_definst transactions. delcourrier and delcro
' also remove the file named in each row before deleting that row.
Option Strict Off
Option Explicit On

Imports DAO
Imports IxraNix.SaveDel
Imports IxraNix.SaveGrille
Imports IxraNix.ModuleApicrypt
Imports System.Data.SqlClient
Imports IxraNix.ModuleCCAM
Imports Teleservices.UpgradeHelpers
Imports System.Net.WebRequestMethods
Imports System.Drawing.Printing
Imports IxraNix.Form4
Imports Teleservices.UpgradeSupport
Imports IxraNix.ModuleXML
Imports Fisigrille
Imports TLSi_AssertionLibrary2
Imports System.Runtime.CompilerServices
Imports IxraNix.ModuleKeyWord
Imports DMPa
Imports IxraNix.Record

Partial Module SaveDel

    ''' <summary>
    ''' Each ini lookup passes the form's current value as its default, so a missing key leaves that
    ''' property unchanged. Nothing is applied when the form is maximized or when option
    ''' reinitsousecran is 1.
    ''' </summary>
    Public Sub loadsizeform(ByRef l_form As Form, ByVal l_appnameini As String)

        If GetPrivateProfileInt("option", "reinitsousecran", 0, Filenameini) = 1 Then
            Exit Sub
        End If

        If Not l_form.WindowState = FormWindowState.Maximized Then
            l_form.Width = GetPrivateProfileInt(l_appnameini, "width", l_form.Width, Filenameini)
            l_form.Height = GetPrivateProfileInt(l_appnameini, "height", l_form.Height, Filenameini)
            l_form.Top = GetPrivateProfileInt(l_appnameini, "top", l_form.Top, Filenameini)
            l_form.Left = GetPrivateProfileInt(l_appnameini, "left", l_form.Left, Filenameini)
        End If
    End Sub

    ''' <summary>
    ''' On each pass over Screen.AllScreens, adds the width of the work area at point (0,0) to a
    ''' running total and keeps its height. It sets l_verievideo when the form's Left and Top are
    ''' both below those totals.
    ''' </summary>
    Public Sub VeriZoneEcran(ByRef l_form As Form)
        Dim l_largEcran As String
        Dim l_hautEcran As String
        Dim i As Integer
        Dim LstEcranDispo As Screen()
        Dim CurrentScreenLocation As Point
        Dim WorkingArea As Rectangle
        Dim l_verievideo As Boolean
        l_largEcran = 0
        l_hautEcran = 0
        LstEcranDispo = Screen.AllScreens ' ... Récupérations des écrans disponibles
        CurrentScreenLocation = New Point(0, 0)
        l_verievideo = False

        'vérification de chaque écran
        For i = 0 To LstEcranDispo.Count - 1
            WorkingArea = Screen.GetWorkingArea(CurrentScreenLocation)
            l_largEcran = l_largEcran + WorkingArea.Width
            l_hautEcran = (WorkingArea.Height)

            If l_form.Left < l_largEcran Then
                If l_form.Top < l_hautEcran Then
                    l_verievideo = True
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Copies Form2's text2 and text1 into the tld row for identgene. It inserts the row when none
    ''' exists. It updates the row while either formatted text still has content after
    ''' forma_sans_sautpage, and deletes it otherwise.
    ''' </summary>
    Public Sub savetld()

        If ixranix.Form2.text2.Text = "" And ixranix.Form2.text1.Text = "" Then Exit Sub

        ' With the checkbox ticked and only the first text filled in, text1 becomes "." so the
        ' texte2 field is saved as a non-empty value.
        If ixranix.Form2.SSCheck_ald_tld.Checked = True And ixranix.Form2.text2.Text <> "" And ixranix.Form2.text1.Text = "" Then ixranix.Form2.text1.Text = "."

        ' Val keeps only a leading number, so an identgene of "12abc" queries identifiant 12 and a
        ' non-numeric value queries 0.
        Msg = "select * from tld where tld.identifiant = " & CLng(Val(identgene))

        Dim RS As DAO.Recordset = mydb.OpenRecordset(Msg, DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)
        If RS.BOF = True And RS.EOF = True Then
            RS.Close()
            ' The empty filtered recordset is replaced by one over the whole table so that AddNew
            ' has a recordset to append to.
            Msg = "select * from tld "
            RS = mydb.OpenRecordset(Msg, DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)
            DAODBEngine_definst.BeginTrans()
            RS.AddNew()
            RS.Fields("Identifiant").Value = identgene
            RS.Fields("Texte").Value = ixranix.Form2.text2.Text
            RS.Fields("texte2").Value = ixranix.Form2.text1.Text
            RS.Fields("Rtf").Value = ixranix.Form2.text2.Rtf
            RS.Fields("rtf2").Value = ixranix.Form2.text1.Rtf
            RS.Fields("cip").Value = ixranix.Form2.Text5.Text
            RS.Fields("rmo").Value = ixranix.Form2.SSCheck3.Checked
            RS.Update()
            DAODBEngine_definst.CommitTrans(0)
        Else
            ' When both texts are empty after forma_sans_sautpage, the existing row is removed
            ' rather than kept blank.
            If forma_sans_sautpage(ixranix.Form2.text2.Rtf) <> "" Or forma_sans_sautpage(ixranix.Form2.text1.Rtf) <> "" Then
                RS.Edit()
                RS.Fields("Texte").Value = ixranix.Form2.text2.Text
                RS.Fields("texte2").Value = ixranix.Form2.text1.Text
                RS.Fields("Rtf").Value = ixranix.Form2.text2.Rtf
                RS.Fields("rtf2").Value = ixranix.Form2.text1.Rtf
                RS.Fields("cip").Value = ixranix.Form2.Text5.Text
                RS.Fields("rmo").Value = ixranix.Form2.SSCheck3.Checked
                RS.Update()
            Else
                DAODBEngine_definst.BeginTrans()
                RS.Delete()
                DAODBEngine_definst.CommitTrans(0)
            End If
        End If
        RS.Close()
    End Sub

    'suppression entière de la consultation
    Public Sub delconsultation()
        'suppression entière de la consultation
        Title = "suppression"
        Msg = "Attention, cette consultation va être supprimée !"
        ' 305 is 256 + 48 + 1. That gives OK and Cancel buttons, an exclamation icon, and Cancel
        ' as the default button, so pressing Enter leaves without deleting.
        DgDef = 305    ' Set buttons.
        Response = MsgBox(Msg, DgDef, Title)
        If Response = MsgBoxResult.Cancel Then Exit Sub

        ' The combo's selected index picks the consultation key from Form3.arrayidentconsult. With
        ' no selection the index is -1 and the routine exits.
        varidel = ixranix.Form3.Combodate.SelectedIndex
        If varidel < 0 Then Exit Sub
        Msg = "select * from consultation where consultation.identifiant = " & CLng(Val(identgene)) & " order by consultation.date "
        Dim RS As Object = mydb.OpenRecordset(Msg, DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)
        Dim search_criteria As String
        search_criteria = "identconsultation = " & CLng(Val(ixranix.Form3.arrayidentconsult(varidel)))
        With RS
            ' FindFirst moves to the row with that key among identgene's consultations. NoMatch
            ' means there is nothing to delete, so the recordset is closed and the routine
            ' returns.
            .FindFirst(search_criteria)
            If .NoMatch Then
                .Close()
                Exit Sub
            End If
        End With
        DAODBEngine_definst.BeginTrans()
        RS.Delete()
        DAODBEngine_definst.CommitTrans(0)
        RS.Close()
    End Sub

    ''' <summary>
    ''' Deletes every courrier row for identgene. A row's file is removed first when findexename
    ''' does not give 2 or 3 and the file exists.
    ''' </summary>
    Public Sub delcourrier()
        Msg = "select * from courrier where courrier.identifiant  = " & CLng(Val(identgene))
        Dim NomFichierdel As Object
        Dim NomFichier As String
        Dim RSlettre As DAO.Recordset = mydb.OpenRecordset(Msg, DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)
        If RSlettre.BOF And RSlettre.EOF Then
            RSlettre.Close()
            Exit Sub
        End If
        RSlettre.MoveFirst()
        While Not RSlettre.EOF
            NomFichier = Trim(RSlettre.Fields("NomFichier").Value)
            NomFichierdel = findexename(NomFichier)
            If Val(NomFichierdel) <> 2 And Val(NomFichierdel) <> 3 And Global.System.IO.File.Exists(NomFichier) Then  'valeur 2 et 3 pour parade bug
                ' A file that is already missing is skipped, and the row is still deleted.
                Kill(NomFichier)
            End If
            DAODBEngine_definst.BeginTrans()
            RSlettre.Delete()
            ' After Delete the current record no longer has a valid position, so MoveNext is
            ' needed to reach the next row. Each row is committed in its own transaction, so a
            ' failure partway leaves the earlier rows already deleted.
            RSlettre.MoveNext()
            DAODBEngine_definst.CommitTrans(0)
        End While
        RSlettre.Close()
    End Sub

    ''' <summary>
    ''' Applies the same steps as delcourrier to the cro table: it removes each row's file under the
    ''' same findexename and existence test, then deletes and commits the rows one at a time.
    ''' </summary>
    Public Sub delcro()
        Msg = "select * from cro where cro.identifiant  = " & CLng(Val(identgene))

        Dim NomFichierdel As Object
        Dim NomFichier As String
        Dim RScro As DAO.Recordset = mydb.OpenRecordset(Msg, DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)

        If RScro.BOF And RScro.EOF Then
            RScro.Close()
            Exit Sub
        End If
        RScro.MoveFirst()
        While Not RScro.EOF
            NomFichier = Trim(RScro.Fields("NomFichier").Value)
            NomFichierdel = findexename(NomFichier)
            If Val(NomFichierdel) <> 2 And Val(NomFichierdel) <> 3 And Global.System.IO.File.Exists(NomFichier) Then  'valeur 2 et 3 pour parade bug
                Kill(NomFichier)
            End If
            DAODBEngine_definst.BeginTrans()
            RScro.Delete()
            RScro.MoveNext()
            DAODBEngine_definst.CommitTrans(0)
        End While
        RScro.Close()
    End Sub

End Module
