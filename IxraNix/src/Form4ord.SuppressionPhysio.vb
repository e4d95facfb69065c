' Handles the prescription form's deletion of a prescription with its attached objects, syncs the
' physiological fields with Form2 in both directions, and launches the objects listed in
' g_ObjetGo. Deletion reads the selected prescription id from arrayidentordo at the Combodateordo
' index and works through objet rows, the S_Ordo link and the ordonnance row, then reloads the
' icon list and the prescription combo. loadphysio and update_physio_form2 copy the same text
' fields, and the l_objsai flag leaves out the breastfeeding-related group. The Activated handler
' reloads patient data when the form was hidden or Form2 shows another patient, then checks the
' creation right.
Imports System.Windows.Forms
Imports System.Drawing
Imports VB = Microsoft.VisualBasic
Imports Teleservices.UpgradeSupport


Partial Friend Class Form4ord
    Inherits System.Windows.Forms.Form
    Public l_savephysio As Boolean

#Region "Déclarations de contrôles"
#End Region

    ''' <summary>
    ''' A Tag of "no_msg" skips the confirmation and is cleared at once, so only that one click is
    ''' silent. Otherwise the question always holds resource 178 with the selected date, and
    ''' resource 177 is placed before it when attached objects exist. DgDef 4 + 48 is Yes/No buttons
    ''' with an exclamation icon.
    ''' </summary>
    Private Sub Commandsup_ClickEvent(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles Commandsup.Click
        Cursor.Current = Cursors.WaitCursor

        Dim r_enr1 As DAO.Recordset
        Dim vcheminfic As String
        Dim r_fic As DAO.Recordset


        Msg = "select * from objet where identpatient = " & identgene & "  and identattach= " & arrayidentordo(Combodateordo.SelectedIndex) & " and attachobjet=""ordonnance"""
        r_enr1 = mydb.OpenRecordset(Msg, DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)

        If Commandsup.Tag = "no_msg" Then
            Response = MsgBoxResult.Yes
            Commandsup.Tag = ""
        Else
            g_MSG_titre = FlashScreen.ChargerRessource(141, "", "", "", "", "")
            g_MSG2 = FlashScreen.ChargerRessource(178, Combodateordo.Text, "", "", "", "")
            DgDef = 4 + 48
            If Not (r_enr1.BOF And r_enr1.EOF) Then
                g_MSG1 = FlashScreen.ChargerRessource(177, "", "", "", "", "")
                Response = MsgBox(g_MSG1 & vbCrLf & g_MSG2, DgDef, g_MSG_titre)
            Else
                Response = MsgBox(g_MSG2, DgDef, g_MSG_titre)
            End If
        End If
        ' r_enr1 was only needed for the question above; the Yes path reopens it after the S_Ordo step.
        r_enr1.Close()


        Select Case Response
            Case MsgBoxResult.Yes
                ' The handler is set only after the question, so only errors in the deletion steps
                ' jump to DgErr1.
                On Error GoTo DgErr1

                ' A linked S_Ordo row means a structured prescription. It is removed through
                ' S_SupprimerOrdonnance only when the ini key ordo_struct equals 1. Otherwise the
                ' method warns and exits before anything is deleted.
                r_fic = mydb.OpenRecordset("select * from S_Ordo where idordosimple = " & arrayidentordo(Combodateordo.SelectedIndex), DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)
                If Not r_fic.EOF Then
                    If GetPrivateProfileInt("ordo_struct", "ordo_struct", 0, Filenameini) = 1 Then
                        S_SupprimerOrdonnance(mydb, r_fic.Fields("id").Value, varconsultant, "P")
                    Else
                        MsgBox("Cette ordonnance a été générée en mode structurée, " & vbCrLf & "le mode structurée n'étant pas actif sur ce poste" & vbCrLf & "vous ne pouvez pas supprimer cette ordonnance.", MsgBoxStyle.Information)
                        r_fic.Close()
                        Cursor.Current = Cursors.Default
                        Exit Sub
                    End If
                End If
                Msg = "select * from objet where identpatient = " & identgene & "  and identattach= " & arrayidentordo(Combodateordo.SelectedIndex) & " and attachobjet=""ordonnance"""
                r_enr1 = mydb.OpenRecordset(Msg, DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)

                If Not (r_enr1.BOF And r_enr1.EOF) Then
                    r_enr1.MoveFirst()
                    ' Each attached row is handled one way or the other. A row with a file name
                    ' has its file removed from disk when Dir finds it. A row without one is
                    ' marked etatobjet "K" and passed to supobjet with its id and type. The row
                    ' itself is deleted either way. Each write commits on its own, so rows already
                    ' processed stay deleted if a later step fails.
                    Do While Not r_enr1.EOF
                        If fonctionsCommunes.videsinull(r_enr1.Fields("NomFichier")) <> "" Then
                            vcheminfic = r_enr1.Fields("Chemin").Value & r_enr1.Fields("NomFichier").Value
                            If Dir(vcheminfic) <> "" Then Kill(vcheminfic)
                        Else
                            DAODBEngine_definst.BeginTrans()
                            r_enr1.Edit()
                            r_enr1.Fields("etatobjet").Value = "K"
                            r_enr1.Update()
                            DAODBEngine_definst.CommitTrans()
                            supobjet(r_enr1.Fields("identobjet").Value, r_enr1.Fields("typeobjet").Value)
                        End If
                        DAODBEngine_definst.BeginTrans()
                        r_enr1.Delete()
                        DAODBEngine_definst.CommitTrans()
                        r_enr1.MoveNext()
                    Loop

                End If
                r_fic.Close()
                ' The ordonnance row is deleted last, after its objects and any structured link
                ' are gone.
                Msg = "select * from ordonnance where ordonnance.identordonnance = " & arrayidentordo(Combodateordo.SelectedIndex)
                r_fic = mydb.OpenRecordset(Msg, DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)
                If Not (r_fic.BOF And r_fic.EOF) Then
                    r_fic.MoveFirst()
                    DAODBEngine_definst.BeginTrans()
                    r_fic.Delete()
                    DAODBEngine_definst.CommitTrans()
                End If
                r_enr1.Close()
                r_fic.Close()
                ' Refreshes the icon list and the previous-prescriptions combo so the deleted
                ' entry no longer shows.
                load_liste_icone()
                comboordoprecedente()
        End Select
        Cursor.Current = Cursors.Default
        ' Keeps the normal path from falling into the error handler below.
        Exit Sub
DgErr1:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        ' Resume clears the error state, and Resume Next below lets the rollback and the closes
        ' run without raising when no transaction is open or a recordset is already closed.
        Resume DgFin1
DgFin1:
        On Error Resume Next
        DAODBEngine_definst.Rollback()
        r_enr1.Close()
        r_fic.Close()
        Cursor.Current = Cursors.Default

    End Sub
	
    ''' <summary>
    ''' As OLE colours, &amp;HFF is red and &amp;H80000008 is the system window-text colour, so
    ''' Commandrmo is shown in red only while Crmo is checked.
    ''' </summary>
    Private Sub Crmo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Crmo.Click
        If Crmo.Checked = True Then
            Commandrmo.ForeColor = System.Drawing.ColorTranslator.FromOle(&HFF)
        Else
            Commandrmo.ForeColor = System.Drawing.ColorTranslator.FromOle(&H80000008)
        End If
		
	End Sub
	
	Private Sub Crmo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Crmo.KeyDown
        ' Enter flips the check box, so it can be toggled from the keyboard.
        If e.KeyCode = System.Windows.Forms.Keys.Enter Then
            Crmo.Checked = Not Crmo.Checked
        End If
    End Sub

    ''' <summary>
    ''' Puts the intervention state back to empty: btinter gets neutral colours and is disabled, the
    ''' index goes back to 0 and the array is cleared. DoEvents lets the button repaint at once.
    ''' </summary>
    Private Sub erasearryinter()
        btinter.BackColor = Color.FromKnownColor(KnownColor.Control)
        btinter.ForeColor = Color.Black
        btinter.Enabled = False

        Dim Index As Object = "01"
        vidxinter = 0
        myarrayinter = Nothing
        System.Windows.Forms.Application.DoEvents()
        btinter.Enabled = False
	End Sub
    Public Sub Form4ord_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated
        Dim k As String
        Dim l As String

        varformulaire = Me.Name
        ' Activation during a resize does nothing beyond recording the form name.
        If enresize Then Exit Sub

        varEXIT = False
        If me_hided = True Then
            load_function_patient()
            If g_form_max <> True Then TLP0.Visible = True
            initbtsave()
        Else
            ' When maximized, a name in Label7 that differs from Form2.nom means Form2 shows
            ' another patient, so the functions are cleared and reloaded.
            If g_form_max = True Then
                If Trim(Label7.Text) <> Form2.nom.Text Then
                    RAZ_function()
                    load_function_patient()
                End If
            End If
        End If
        vdowncombo = 0
        vkeycombo = 0
        If vrmo = True Then Checkbz.Checked = True
        initbtsave()
        k = "Form4ord"
        l = "Création"
        ' initmenuobjet runs only when the user holds the creation right on this form.
        If Controle_droit(k, l) = False Then Exit Sub
        initmenuobjet()

        
        Try
            ' Puts the caret at the end of the combo text. Any exception here is ignored.
            Combodateordo.SelectionStart = Combodateordo.Text.Length
        Catch ex As Exception
        End Try


	End Sub

    ''' <summary>
    ''' Copies Form2's physiological fields into this form. The enabled state of BTenregistrer and
    ''' l_savephysio are saved first and restored at the end, so the copy leaves them as they were
    ''' before the call. Btannuler is set to BTenregistrer's earlier state.
    ''' </summary>
    Public Sub loadphysio(Optional ByRef l_objsai As Boolean = False)
        Dim v_etatchecktab1 As Boolean
        Dim v_etatcheckbox As Boolean

        v_etatcheckbox = BTenregistrer.Enabled
        v_etatchecktab1 = l_savephysio

        _textinf1_0.Text = Form2._textinf1_0.Text
        _textinf1_1.Text = Form2._textinf1_1.Text
        _textinf1_2.Text = Form2._textinf1_2.Text
        _textinf1_3.Text = Form2._textinf1_3.Text
        _textinf1_4.Text = Form2._textinf1_4.Text
        _textinf1_5.Text = Form2._textinf1_5.Text
        _textinf1_7.Text = Form2._textinf1_7.Text
        _textinf2_0.Text = Form2._textinf2_0.Text
        _textinf2_1.Text = Form2._textinf2_1.Text
        _textinf2_2.Text = Form2._textinf2_2.Text
        _textinf2_3.Text = Form2._textinf2_3.Text
        _textinf2_4.Text = Form2._textinf2_4.Text
        _textinf2_5.Text = Form2._textinf2_5.Text
        _textinf2_7.Text = Form2._textinf2_7.Text
        _textinf2_8.Text = Form2._textinf2_8.Text

        Dim r_recordset As DAO.Recordset = mydb.OpenRecordset("select * from patient where identifiant = " & identgene, DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)
        ' The stored compAuteurPhysio value is loaded into Form2 only when the patient row has
        ' one.
        If Not IsDBNull(r_recordset.Fields("compAuteurPhysio").Value) Then Form2.loadCompAuteurPhysio(r_recordset.Fields("compAuteurPhysio").Value)
        r_recordset.Close()


        If l_objsai = False Then
            ' Initialise l'état de l'allaitement
            panel_Ameno(Me.Name, Form2.SSCheckAllait.Enabled)

            _textinf2_6.Text = Form2._textinf2_6.Text
            SSCheckAllait.Checked = Form2.SSCheckAllait.Checked
            SSCheck1.Checked = Form2.SSCheck1.Checked
            SSCheck2.Checked = Form2.SSCheck2.Checked
            Text13.Text = Form2.Text13.Text
            ' The hepatic selection is copied only when Form2 has one. Otherwise this form's
            ' selection stays unchanged.
            If Form2.ComboHepatique.SelectedIndex >= 0 Then ComboHepatique.SelectedIndex = Form2.ComboHepatique.SelectedIndex
        End If

        BTenregistrer.Enabled = v_etatcheckbox
        Btannuler.Enabled = v_etatcheckbox
        l_savephysio = v_etatchecktab1

    End Sub

    ''' <summary>
    ''' Copies this form's physiological fields back into Form2, with the same l_objsai split as
    ''' loadphysio. g_autochargeform2 is True only while the copy runs.
    ''' </summary>
    Public Sub update_physio_form2(Optional ByRef l_objsai As Boolean = False)
        ' boolean qui indique à Form2 qu'aucune modification de comboheprac ne doit être effectuée vidal
        g_autochargeform2 = True
        Form2._textinf1_0.Text = _textinf1_0.Text
        Form2._textinf1_1.Text = _textinf1_1.Text
        Form2._textinf1_2.Text = _textinf1_2.Text
        Form2._textinf1_3.Text = _textinf1_3.Text
        Form2._textinf1_4.Text = _textinf1_4.Text
        Form2._textinf1_5.Text = _textinf1_5.Text
        Form2._textinf1_7.Text = _textinf1_7.Text
        Form2._textinf2_0.Text = _textinf2_0.Text
        Form2._textinf2_1.Text = _textinf2_1.Text
        Form2._textinf2_2.Text = _textinf2_2.Text
        Form2._textinf2_3.Text = _textinf2_3.Text
        Form2._textinf2_4.Text = _textinf2_4.Text
        Form2._textinf2_5.Text = _textinf2_5.Text
        Form2._textinf2_7.Text = _textinf2_7.Text
        Form2._textinf2_8.Text = _textinf2_8.Text
        If l_objsai = False Then
            ' Initialise l'état de l'allaitement
            panel_Ameno("Form2", SSCheckAllait.Enabled)
            Form2._textinf2_6.Text = _textinf2_6.Text
            Form2.SSCheckAllait.Checked = SSCheckAllait.Checked
            Form2.SSCheck1.Checked = SSCheck1.Checked
            Form2.SSCheck2.Checked = SSCheck2.Checked
            Form2.Text13.Text = Text13.Text
            If ComboHepatique.SelectedIndex >= 0 Then Form2.ComboHepatique.SelectedIndex = ComboHepatique.SelectedIndex
        End If
        g_autochargeform2 = False
    End Sub

    Public Sub controlObjetGo()
        Dim v_decoupe As Object
        Dim v_split() As String

        ' An empty list launches nothing.
        If g_ObjetGo = "" Then Exit Sub

        ' Splitting "A;;B" gives "A", "" and "B", so A and then B are launched and the empty item
        ' is skipped.
        v_split = Split(g_ObjetGo, ";")

        For Each v_decoupe In v_split
            If v_decoupe <> "" Then
                'bloque combo
                Combo1.Enabled = False
                ' Combo1 and the four Command3D6 buttons stay disabled while each object runs.
                Command3D6(0).Enabled = False
                Command3D6(1).Enabled = False
                Command3D6(2).Enabled = False
                Command3D6(3).Enabled = False
                Cursor.Current = Cursors.WaitCursor
                ' The object receives the form name, the window handle as a number and the trimmed
                ' value of Text1.
                lanceobjet(Trim(v_decoupe), "", Trim(Me.Name), VB.Val(CStr(Me.Handle.ToInt32)), Trim(Text1.Value))
                Cursor.Current = Cursors.Default
                'controle si l'OBjet a renvoyé un résultat
                If MDIForm1.ActiveMdiChild.Name <> "Form4ord" Then
                    Exit Sub
                End If
                'debloque combo
                Combo1.Enabled = True
                Command3D6(0).Enabled = True
                Command3D6(1).Enabled = True
                Command3D6(2).Enabled = True
                Command3D6(3).Enabled = True
            End If
        Next v_decoupe
    End Sub
End Class
