' Saves the consultation being edited on Form3 as a new row of the consultation table, and runs
' the INS identity check for the current patient. saveconsultation applies the demo and form-state
' guards, reads the chrono options from the ini file and normalizes the date. It then walks the
' pending objects in arraynewobjetconsult: it deletes those in state "S" and stops at the first
' one in state "C" to ask the user whether to drop it. Next it inserts the consultation with a key
' one above the current maximum, links each remaining pending object to it through identattach,
' and empties the pending list before resetting the form and the toolbar. nouveauPatientINS checks
' the patient's secu number and birth date and triggers the INS query through the MDI menu item.
' When the returned history has a positive status, it adds a justification and may offer to import
' a DMP summary.
Partial Module SaveDel


    ''' <summary>
    ''' Returns 0 on success and on most refusals, including the controlObjetGOODc exit and the
    ''' Catch branch, which leave the default 0. Returns -1 when the user stops at an open-module
    ''' prompt, and also after the re-entrant save. The pending objects come from the module-level
    ''' array arraynewobjetconsult, read from index 1 to varnewobjetconsult.
    ''' </summary>
    Public Function saveconsultation() As Short
        '-------------------------------------------------------------------------------
        ' fonction : sauvegarder la prise en charge consultation dans le dossier médical
        '-------------------------------------------------------------------------------
        ' commentaires :
        '   Enregistrement de la consultation
        '-------------------------------------------------------------------------------
        Dim nombre As Short, newobjetconsult As Integer
        ' Used twice: first for the MAX query on the key, then reopened on the whole table for the
        ' insert.
        Dim RecSetConsult As DAO.Recordset

        ' sql does double duty: after the object loop it holds a state code, and that code decides
        ' whether the "C" prompt runs.
        Dim sql, valIdentobjet, valEtatObjet As String
        sql = ""
        valEtatObjet = ""
        valIdentobjet = ""


        '-----------------------------------------------------------------------------------------------------------------
        'vérification de la version démo
        If vardemo <> 0 Then
            ' In demo mode, a patient identifier above 100 refuses the save before anything is
            ' written.
            If CDbl(identgene) > 100 Then
                MsgBox("Enregistrement refusé !" + vbCrLf + vbCrLf + "Vous avez atteint le nombre limite de " + "patients autorisés par cette version.", MsgBoxStyle.Critical, "Attention")
                saveconsultation = 0
                Exit Function
            End If
        End If

        ' A DBNull tag on Form3 is treated as nothing to save, and the function returns 0 at once.
        If IsDBNull(Form3.Tag) Then

            Return 0
        End If

        'mis a jour modif le 25.09.2008
        'cursor sabloier tant que l'enregistrement n'est pas effectué
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        Form3.consultation.SelectionLength = 0
        '-------------------------------------------------------------------------------
        ' initialisation du mode chrono
        '-------------------------------------------------------------------------------
        Dim Cr As String
        Dim retour_len As Integer
        Dim retour_char As String
        retour_char = Space(255)
        ' GetPrivateProfileString returns the number of characters copied into the 255-space
        ' buffer, and Left keeps only those. A missing key therefore yields the default "no".
        retour_len = DeclareCS32.GetPrivateProfileString("consultation", "Chrono", "no", retour_char, 255, structures_publiques_generales.Filenameini)
        Cr = Left(retour_char, retour_len)

        ' MemoChrono is read only when Chrono is "yes". The chrono label's double-click handler
        ' runs before saving only when both keys are "yes".
        If (Cr = "yes") Then

            '-------------------------------------------------------------------------------
            ' lecture du fichier .ini : rafraichissement du mémo automatique du chrono
            '-------------------------------------------------------------------------------
            retour_char = Space(255)
            retour_len = DeclareCS32.GetPrivateProfileString("consultation", "MemoChrono", "no", retour_char, 255, structures_publiques_generales.Filenameini)
            Cr = Left(retour_char, retour_len)
            If (Cr = "yes") Then
                Form3.LabelChrono_DoubleClick(Nothing, New EventArgs())
            End If

        End If
        ' en cas d'erreur sur la date...on metla date du jour

        If Form3.Text1.Text = "" Or (IsDate(Form3.Text1.Text) = False) Then
            Form3.Text1.Text = Now.ToString("dd/MM/yyyy")
        Else
            Form3.Text1.Text = Convert.ToDateTime(Form3.Text1.Text).ToString("dd/MM/yyyy")
        End If


        ' vérificationsur les tags temps deux ici dans l'objet consult, on vérifie si le couple de tag lors d'un double clic est ok par le passage des tags

        If (controlObjetGOODc() = True) Then
            'arreter sablier on sort
            System.Windows.Forms.Cursor.Current = Cursors.Default
            Exit Function

        End If

        '------------------------------------------------------------------------------------------------------
        ' 28/02/2008
        '------------------------------------------------------------------------------------------------------
        If varnewobjetconsult <> 0 Then

            For newobjetconsult = 1 To varnewobjetconsult
                ' sql is reset on each pass, so after a full loop it holds only the state of the
                ' last object found. If the last identifier matches no row, it holds "".
                sql = ""
                ' The identifier is concatenated without quotes here, while the lookup in the "C"
                ' branch quotes it.
                Msg = "Select * from objet where identobjet = " & arraynewobjetconsult(newobjetconsult)
                Dim rssearch As DAO.Recordset = mydb.OpenRecordset(Msg, DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)


                ' An identifier with no matching row is skipped silently.
                If rssearch.BOF And rssearch.EOF Then

                    ' erreur sur le code....n'existe pas
                Else


                    '----------------------------------------------------------
                    ' test sur l'état et le traitement suivant l'état
                    ' recup identifiang image

                    valIdentobjet = rssearch.Fields("identobjet").Value
                    sql = ""
                    ' A null state becomes "" and falls into the no-action case.
                    If Not IsDBNull(rssearch.Fields("etatobjet").Value) Then sql = rssearch.Fields("etatobjet").Value

                    '----------------------------------------------------------------------------------

                    Select Case sql

                        '***********************************************
                        ' COPIE
                        '***********************************************
                        Case "C"
                            ' The first "C" object ends the loop with sql still "C", so the prompt
                            ' below runs for that object.
                            Exit For
                            '***********************************************
                            ' SUPPRESSION
                            '***********************************************
                        Case "S"
                            ' VOIR FORM10 : FORM10 EST NECESSAIRE QU'AU ENREGISTREMENT pas a la consultation
                            Teleservices.UpgradeSupport.DAODBEngine_definst.BeginTrans()
                            ' Each "S" object is deleted in its own transaction. nombre counts
                            ' these deletions for the blank-consultation test further down.
                            rssearch.Delete()
                            Teleservices.UpgradeSupport.DAODBEngine_definst.CommitTrans()

                            'compteur
                            nombre = nombre + 1

                            '***********************************************
                            ' AUCUN
                            '***********************************************
                        Case ""
                            ' on ne fait rien
                        Case Else

                    End Select
                    'declaration globale : fin de l'action

                End If

            Next newobjetconsult
            '* valeur a  la function appel
            If sql = "C" Then

                Dim rsaccuvel As DAO.Recordset
                ' Looks up the typeobjet row whose code is "C". Its nomcour value names the open
                ' session in the message, or a generic text is used when no row exists.
                Msg = "Select * from typeobjet " &
                      "where typeobjet.typeobjet = """ & sql & """"

                rsaccuvel = mydb.OpenRecordset(Msg, DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)

                If rsaccuvel.BOF And rsaccuvel.EOF Then
                    Msg = "Un module est ouvert."
                Else
                    Msg = "Une session de '" & Trim(rsaccuvel.Fields("nomcour").Value) & "' est ouverte."
                End If
                Title = "Gestion des objets"
                Msg = Msg + vbLf + vbCr + vbLf + vbCr + "Voulez vous poursuivre l'enregistrement?"
                DgDef = MsgBoxStyle.YesNo + MsgBoxStyle.Exclamation
                Response = MsgBox(Msg, DgDef, Title)
                ' Answering No at either of the two prompts returns -1, and nothing is saved.
                If Response = MsgBoxResult.No Then    ' L'utilisateur décide de couper.
                    rsaccuvel.Close()
                    saveconsultation = -1
                    Exit Function
                Else
                    Title = "Gestion des objets"
                    Msg = "Les données du module ouvert, ne pourront pas être enregistrées avec la consultation."
                    Msg = Msg + vbLf + vbCr + vbLf + vbCr + "Voulez vous poursuivre l'enregistrement?"
                    DgDef = MsgBoxStyle.YesNo + MsgBoxStyle.Exclamation
                    Response = MsgBox(Msg, DgDef, Title)
                    If Response = MsgBoxResult.No Then    ' L'utilisateur décide de couper.
                        rsaccuvel.Close()
                        saveconsultation = -1
                        System.Windows.Forms.Cursor.Current = Cursors.Default
                        Exit Function
                    End If

                    ' The "C" object is deleted inside a transaction. Its key is quoted, and any
                    ' embedded double quotes are doubled.
                    Teleservices.UpgradeSupport.DAODBEngine_definst.BeginTrans()
                    If valIdentobjet <> "" Then
                        Msg = "select * from objet where identobjet = " & """" & Replace(valIdentobjet, """", """""") & """"

                        Dim rssearch As DAO.Recordset = mydb.OpenRecordset(Msg, DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)

                        If Not (rssearch.BOF And rssearch.EOF) Then

                            rssearch.Delete()

                        End If

                        rssearch.Close()

                    End If

                    Teleservices.UpgradeSupport.DAODBEngine_definst.CommitTrans()

                    rsaccuvel.Close()

                    ' The function re-enters itself once the object is gone. On that pass the
                    ' lookup for the deleted identifier finds no row, so the loop no longer stops
                    ' there. The inner result is discarded, and this call reports -1.
                    saveconsultation()

                    saveconsultation = -1


                    'on arrete le sablier
                    System.Windows.Forms.Cursor.Current = Cursors.Default
                    Exit Function
                End If
            End If
        End If

        '--------------------------------------------------------------------------------
        'fin 10.12.2011
        ' on a que le double enregistement d'objet

        If Form3.consultation.TextLength = 0 And nombre = varnewobjetconsult And Form3.motif.Text = "" Then
            MsgBox("Consultation vierge, enregistrement consultation impossible !", MsgBoxStyle.Critical, "Attention")
            Form3.BTenregistrer.Enabled = False
            Form3.Btannuler.Enabled = False
            ' Also disables the "enregistrer" button on the main toolbar, keeping it in step with
            ' the form's own button.
            ToolStripButton_Module.TSB_Button_enabled(MDIForm1.ToolStrip1, "enregistrer", False)
            Form2.Tag = 0
            Form4ord.Tag = 0
            saveconsultation = 0
            'on arrete le sablier
            System.Windows.Forms.Cursor.Current = Cursors.Default
            Exit Function

        End If


        ' The new key is the highest existing Identconsultation plus one. Example: a maximum of 41
        ' gives 42 (and 1 on a base without consultations, whose maximum is Null).
        RecSetConsult = mydb.OpenRecordset("SELECT MAX(Identconsultation) as newID FROM consultation", DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)
        Ident = (Val(RecSetConsult.Fields("NewID").Value & "") + 1)
        RecSetConsult.Close()

        Msg = "consultation"
        ' Opening the table by name gives a dynaset over all its rows, which is what AddNew
        ' appends to.
        RecSetConsult = mydb.OpenRecordset(Msg, DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)

        Try
            Teleservices.UpgradeSupport.DAODBEngine_definst.BeginTrans()

            RecSetConsult.AddNew()

            ' Ident is the value computed just above. The same value is later written to each
            ' pending object as identattach.
            RecSetConsult.Fields("Identconsultation").Value = Ident
            RecSetConsult.Fields("Identifiant").Value = identgene
            RecSetConsult.Fields("Texte").Value = Trim(Form3.consultation.Text)
            RecSetConsult.Fields("Rtf").Value = Trim(Form3.consultation.Rtf)
            ' The motif is written only when it is not empty, and it is cut to 60 characters.
            If Form3.motif.Text <> "" Then RecSetConsult.Fields("motif").Value = Left(Form3.motif.Text, 60)

            RecSetConsult.Fields("Date").Value = Form3.Text1.Text
            RecSetConsult.Fields("consultant").Value = varconsultant
            ' Datemaj stores the save moment as a formatted string, while Date takes the
            ' normalized text from Text1.
            RecSetConsult.Fields("Datemaj").Value = Now.ToString("dd/MM/yyyy HH:mm:ss")
            RecSetConsult.Update(, False)

            Teleservices.UpgradeSupport.DAODBEngine_definst.CommitTrans()

            'lien attachobjet à la consultation....
            Form2.Tag = 0
            Form3.Tag = 0
            'si plusieurs objet apres enregistrement consultation
            If varnewobjetconsult <> 0 Then

                ' This second pass links each pending object still in the table to the new
                ' consultation. Objects deleted earlier are not found and are skipped.
                For newobjetconsult = 1 To varnewobjetconsult
                    Msg = "select * from objet where identobjet = " & arraynewobjetconsult(newobjetconsult)

                    Dim rssearch As DAO.Recordset = mydb.OpenRecordset(Msg, DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)


                    If Not (rssearch.BOF And rssearch.EOF) Then
                        Teleservices.UpgradeSupport.DAODBEngine_definst.BeginTrans()

                        rssearch.Edit()
                        rssearch.Fields("identattach").Value = Ident
                        rssearch.Update(, False)


                        Teleservices.UpgradeSupport.DAODBEngine_definst.CommitTrans()
                    End If
                    rssearch.Close()
                Next
                ' The icon panel is cleared and the array is reset with a count of 0, so the next
                ' save starts with no pending objects.
                OBJET.clear_liste_icones(Form3.panel_new_liste)
                ReDim arraynewobjetconsult(0)

                varnewobjetconsult = 0

            End If

            Form3.BTenregistrer.Enabled = False
            Form3.Btannuler.Enabled = False
            Form2.Tag = 0
            Form3.Tag = 0
            ToolStripButton_Module.TSB_Button_enabled(MDIForm1.ToolStrip1, "enregistrer", False)


            saveconsultation = 0
            Form3.Text1.Text = Format(Now, "dd/MM/yyyy")
            ' The tag is set before the cancel handler is invoked directly to reset the form, so
            ' the value is already in place while that handler runs.
            Form3.BTenregistrer.Tag = "yes"
            Form3.BtAnnuler_Click(Nothing, New EventArgs())
            Form3.text4.Enabled = True
            Form3.Timer_load_ico.Enabled = True
            'on arrete le notre sablier
            System.Windows.Forms.Cursor.Current = Cursors.Default


        Catch ex As Exception
            ' When g_SQL is set, every DAO engine error description is appended to the dialog
            ' title after the exception message. Otherwise only the exception message is shown.
            If structures_publiques_generales.g_SQL Then
                Dim strErrMsg As String = ""
                For Each myError As DAO.Error In Teleservices.UpgradeSupport.DAODBEngine_definst.Errors
                    strErrMsg = strErrMsg & myError.Description & vbNewLine
                Next
                MsgBox("Enregistrement impossible," & vbCrLf & "Supprimer les images contenues dans la consultation.", MsgBoxStyle.Critical, "Attention : " & ex.Message + vbNewLine & strErrMsg)
            Else
                MsgBox("Une erreur est intervenue." & vbCrLf & "Aucun enregistrement n'a été effectué.", MsgBoxStyle.Critical, "Attention erreur: " & ex.Message)


            End If

        End Try


    End Function
    ''' <summary>
    ''' With avecInterface False, the confirmation dialog is skipped and the INS service is switched
    ''' to verification without interface.
    ''' </summary>
    Public Sub nouveauPatientINS(Optional avecInterface As Boolean = True)
        '31/05/2023
        Dim rsnouveauPatient As DAO.Recordset
        'Le patient vient dêtre créer, dans l appel lui met a jour savec
        rsnouveauPatient = Teleservices.structures_publiques_generalesVB.teleservices_librairie.getRecordsetPatientCourant

        ' Without a current patient row there is nothing to check, and the sub returns at once.
        If rsnouveauPatient.EOF Then Exit Sub
        rsnouveauPatient.MoveFirst()

        Dim nouveauPatientINS As String = ""
        If IsDBNull(rsnouveauPatient.Fields("secu").Value) = False Then nouveauPatientINS = rsnouveauPatient.Fields("secu").Value
        Dim nouveauPatientDatenaiss As String = ""
        If IsDBNull(rsnouveauPatient.Fields("dnaiss").Value) = False Then nouveauPatientDatenaiss = rsnouveauPatient.Fields("dnaiss").Value

        ' Spaces are removed, and "2A" and "2B" become "20". A secu value written with spaces and
        ' one of these codes can then pass the 15-digit numeric test.
        nouveauPatientINS = nouveauPatientINS.Replace(" ", "") : nouveauPatientINS = nouveauPatientINS.Replace("2A", "20") : nouveauPatientINS = nouveauPatientINS.Replace("2B", "20")

        ' The INS request is made only for exactly 15 numeric characters and a parseable birth
        ' date. Otherwise the sub only closes the recordset.
        If nouveauPatientINS.Length = 15 And IsNumeric(nouveauPatientINS) Then

            If nouveauPatientDatenaiss.Length > 0 And IsDate(nouveauPatientDatenaiss) Then
                'On declenche la demande du numéro INS

                Dim affinsReponse As DialogResult = DialogResult.Yes

                ' When there is no interface, the answer keeps its initial Yes, and the query
                ' always proceeds.
                If avecInterface Then affinsReponse = MessageBox.Show("Voulez vous valider l'INS du patient ?", "INS", MessageBoxButtons.YesNo)

                If affinsReponse = DialogResult.Yes Then

                    Teleservices.INSservice.verificationSeulementSansInterface = Not avecInterface

                    ' The flag is raised only around the PerformClick, so the INS_Interroger
                    ' handler runs in automatic mode for this call alone.
                    Teleservices.INSservice.verificationAutomatiqueSansClic = True
                    MDIForm1.INS_Interroger.PerformClick()
                    Teleservices.INSservice.verificationAutomatiqueSansClic = False

                    Dim varQualif As Structures_publiques_services.INDIVIDU_INS
                    ' Reads back the INS data stored for the patient. Only the first history entry
                    ' is examined, and its statut must be above 0 to continue.
                    varQualif = Teleservices.structures_publiques_generalesVB.teleservices_lib_dmp.getIndividusINS(identgene)

                    If varQualif.ins_histo.Count > 0 Then
                        If varQualif.ins_histo.Item(0).statut > 0 Then


                            ' The justification must be added successfully before any DMP step.
                            ' The VSM offer also requires both g_DMP and nouveauPatientAppelerVSM.
                            If DMP.dmp.ajouterJustificatif(identgene) Then


                                If g_DMP And nouveauPatientAppelerVSM Then
                                    ' Selects the patient in the DMP only if another patient is
                                    ' selected. A failed selection exits the sub.
                                    If DMP.Mobjet.patient <> identgene Then
                                        If Not DMP.dmpInterface.selectionnerPatientDMP(identgene, True) Then
                                            Exit Sub
                                        End If
                                    End If
                                    Dim OIDIxranix As String
                                    OIDIxranix = DMP.dmp.getLpsInfos("IXRANIX").lps_oid
                                    Dim listStatutDossier As List(Of String) = New List(Of String)
                                    Dim listStatutDoc As List(Of String) = New List(Of String)
                                    ' The search is limited to approved documents with the "SYNTH"
                                    ' filter. A non-empty result triggers the import question.
                                    listStatutDoc.Add("urn:oasis:names:tc:ebxml-regrep:StatusType:Approved")
                                    Dim varListeDocDMP As List(Of DMPLibrary.ServicesDMP.XDSDocumentBaseService.tDocumentInfos) = DMP.dmp.getListeDocumentsDmpPatient(DMPLibrary.ServicesDMP.XDSDocumentBaseService.eTypeRequeteRechercheAttribut.SansFiltre, "SYNTH", listStatutDoc, listStatutDossier, "", "", "", DMPLibrary.DocumentRegistry_Service2.ResponseOptionTypeReturnType.LeafClass)
                                    If varListeDocDMP.Count > 0 Then
                                        If MessageBox.Show("Un dossier sur le patient est disponible sur le DMP, Voulez vous l'intégrer ?", "VSM", MessageBoxButtons.YesNo) = DialogResult.Yes Then
                                            ' After a successful integration, the patient
                                            ' recordset is reopened, and dateMAJ_VSM is stamped
                                            ' with the current time.
                                            If integrerVSM(True, 0) Then

                                                rsnouveauPatient.Close()
                                                rsnouveauPatient = Teleservices.structures_publiques_generalesVB.teleservices_librairie.getRecordsetPatientCourant
                                                rsnouveauPatient.Edit()
                                                rsnouveauPatient.Fields("dateMAJ_VSM").Value = Date.Now
                                                rsnouveauPatient.Update(, False)
                                            End If
                                        End If
                                    End If

                                End If

                            End If

                        End If

                    End If

                    ' Clearing the selected patient before calling selectionnerPatientDMP makes it
                    ' select the current patient again. The DMP status thread is then restarted.
                    DMP.Mobjet.patient = 0
                    DMP.dmpInterface.selectionnerPatientDMP(identgene, True)
                    'on relance le thread de verification DMP
                    DMP.dmpInterface.rechercheStatutDMPThreadDMP()

                End If

            End If

        End If

        ' Reached only on paths that did not exit early. It closes the patient recordset, whether
        ' or not the INS query ran.
        rsnouveauPatient.Close()


    End Sub


End Module
