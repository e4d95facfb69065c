' Saves the patient shown on the patient form (Form2) into the DAO patient table. It either
' inserts a new row or updates the current one, then decides whether to go back to the list or
' stay on the form. The insert path, chosen when varnouveau is 1, checks the names, takes the next
' identifier and writes every form field through AddNew/Update. It then records the identifier as
' the current patient in the ini file and may start identity lookups. The edit path first runs one
' UPDATE statement for identity and contact columns inside a DAO transaction, then reopens the
' same row and writes the remaining columns with Edit/Update. Module-level state (identgene,
' Ident, varnouveau, sqlstr, Msg) carries the current patient between these steps, so identgene
' must already hold the edited patient before the edit path runs.
Imports DAO
Imports IxraNix.DeclareCS32
Imports Microsoft.VisualBasic.Compatibility
Imports System.Data.OleDb


Partial Module SaveDel
    ''' <summary>
    ''' Form2.Tag works as a pending-save marker: zero logs a message and returns without touching
    ''' the database. The edit path resets it to 0, so another call saves nothing until Tag is set
    ''' to a non-zero value again.
    ''' </summary>
    Public Sub savefichedescriptive()
        ' Set only in the edit path, when a qualified identity had one of its identity traits
        ' changed; it then suppresses the HL7 modification log written near the end.
        Dim pasmaj As Boolean = False
        Dim oRs As Recordset
        Dim resultat As Integer
        Dim surnom As String
        Dim sexe As String
        If CDbl(Form2.Tag) = 0 Then
            Log("Pas d'enregistrement")
            Exit Sub
        End If

        checkdate()
        Form2.recherche.Text = ""
        Form2.recherche2.Text = ""
        Form2.Timer1.Tag = ""
        Form2.label7.Tag = ""
        ' Stays Nothing in the insert path; the edit path stores the identity held before the
        ' save, so the HL7 message at the end can compare old and refreshed values.
        Dim indiv As Structures_publiques_services.INDIVIDU_INS = Nothing
        Dim val_nom_avant_modif = Form2.nom.Text
        ' Becomes True only when logModificationIdentite reports the change in the edit path, and
        ' only then is the HL7 file written.
        Dim modificationPatientEnvoyeDMP As Boolean = False

        ' A varnouveau of 1 selects the insert path; any other value edits the row named by
        ' identgene.
        If varnouveau = 1 Then

            'cas ou on est en segur
            If g_SEGUR = True Then
                ' In this mode, name and birth name fill each other when one is blank, so a
                ' patient entered with only the birth name "DURAND" is saved with both set to
                ' "DURAND". If both are blank they stay blank and the check below rejects the
                ' save.
                If Form2.nom.Text = "" Then Form2.nom.Text = Form2.nomjf.Text
                If Form2.nomjf.Text = "" Then
                    Form2.nomjf.Text = Form2.nom.Text
                End If
                val_nom_avant_modif = Form2.nom.Text
            End If


            ' Rejecting here happens before any identifier is computed or recordset opened, so
            ' nothing is written for an incomplete new patient.
            If Form2.nom.Text = "" Or Form2.Prenom.Text = "" Then
                MsgBox("Vous devez au moins saisir le nom et le prénom avant d'enregistrer un nouveau patient.", MsgBoxStyle.Critical, "Attention")
                Exit Sub
            End If
            ' The new identifier is one above the highest stored; for example, a maximum of 41
            ' gives 42 (and 1 on a base without patients, whose maximum is Null).
            oRs = mydb.OpenRecordset("SELECT MAX(identifiant) as newID FROM patient", RecordsetTypeEnum.dbOpenDynaset, dbOptions)
            Ident = Val(oRs.Fields("NewID").Value & "") + 1
            oRs.Close()
            Msg = "patient"
            ' The whole patient table is opened as a dynaset because a row is appended to it with
            ' AddNew below; Msg is a shared module variable reused as the table name.
            oRs = mydb.OpenRecordset(Msg, RecordsetTypeEnum.dbOpenDynaset, dbOptions)
            ' With the limited mode on, identifiers above 100 are refused: identifier 100 is still
            ' accepted, 101 shows the message and returns to the list without adding a row.
            If vardemo <> 0 Then
                If CDbl(Ident) > 100 Then
                    MsgBox("Vous avez atteint le nombre limite de patients autorisés par cette version.", MsgBoxStyle.Critical, "Attention")
                    golist(True)
                    Exit Sub
                End If
            End If
            ' When the insured-person number and name boxes are both empty, loadassu runs before
            ' those boxes are copied into the row further down.
            If Form2.Asecu.Text = "" And Form2.Anom.Text = "" And Form2.Anom.Text = "" Then
                loadassu()
            End If
            If Form2.masculin.Checked = True Then
                sexe = "H"
            ElseIf Form2.feminin.Checked = True Then
                sexe = "F"
            ElseIf Form2.indetermine.Checked = True Then
                sexe = "I"
            Else
                sexe = ""
            End If
            oRs.AddNew()
            oRs.Fields("Identifiant").Value = Ident
            ' File number rule: mode 0 always uses the identifier; mode 1 uses the typed value, or
            ' the identifier when blank (identifier 42 with "  " typed stores 42); any other mode
            ' stores the trimmed typed value even when empty.
            Select Case varnumdossier
                Case 0
                    oRs.Fields("numdossier").Value = Val(Ident)
                Case 1
                    If Trim(Form2.numdossier.Text) <> "" Then
                        oRs.Fields("numdossier").Value = Trim(Form2.numdossier.Text)
                    Else
                        oRs.Fields("numdossier").Value = Val(Ident)
                    End If
                Case Else
                    oRs.Fields("numdossier").Value = Trim(Form2.numdossier.Text)
            End Select
            If Form2.Combo4.Text <> "" Then
                oRs.Fields("Titre").Value = Form2.Combo4.Text
            Else
                oRs.Fields("Titre").Value = ""
            End If
            ' The creation date is stored as dd/MM/yyyy text; an invalid picker value stores the
            ' "00:00:00" placeholder also used for empty birth and death dates.
            If IsDateValid(Form2.DatecreTP.Value) Then
                oRs.Fields("datecre").Value = Convert.ToDateTime(Form2.DatecreTP.Value).ToString("dd/MM/yyyy")
            Else
                oRs.Fields("datecre").Value = "00:00:00"
            End If
            oRs.Fields("Datemaj").Value = Now.ToString("dd/MM/yyyy HH:mm:ss")
            ' Copying the value just written keeps both update stamps identical to the second.
            oRs.Fields("Datemajgene").Value = oRs.Fields("Datemaj").Value
            oRs.Fields("nom").Value = Form2.nom.Text
            ' Val decides: "2" is stored as typed, while "0", "" or text that does not start with
            ' a digit store an empty string.
            If Val(Form2.ranggem.Text) <> 0 Then oRs.Fields("ranggem").Value = Form2.ranggem.Text Else oRs.Fields("ranggem").Value = ""
            oRs.Fields("nomjf").Value = Form2.nomjf.Text
            oRs.Fields("prenom").Value = Form2.Prenom.Text
            If Form2.dnaiss.Text <> "" Then
                oRs.Fields("dnaiss").Value = Form2.dnaiss.Text
            Else
                oRs.Fields("dnaiss").Value = "00:00:00"
            End If
            If Form2.Label_deces.Tag <> "" Then
                oRs.Fields("ddeces").Value = Form2.Label_deces.Tag
            Else
                oRs.Fields("ddeces").Value = "00:00:00"
            End If

            ' Checked keeps any existing convention value and otherwise fills in varnomdoc;
            ' unchecked clears it.
            If Form2.SSCheck4.Checked = True Then
                If oRs.Fields("convention").Value = "" Then oRs.Fields("convention").Value = varnomdoc
            Else
                oRs.Fields("convention").Value = ""
            End If
            ' Each of the four free slots is shown either as a text box or as a combo, marked by
            ' Tag "1". The combo is read second, so it wins if both are tagged, and an untagged
            ' pair stores an empty string.
            surnom = ""
            If Form2._Text_free_0.Tag = "1" Then surnom = Form2._Text_free_0.Text
            If Form2._combo_free_0.Tag = "1" Then surnom = Form2._combo_free_0.Text
            oRs.Fields("free0").Value = surnom
            surnom = ""
            If Form2._Text_free_1.Tag = "1" Then surnom = Form2._Text_free_1.Text
            If Form2._combo_free_1.Tag = "1" Then surnom = Form2._combo_free_1.Text
            oRs.Fields("free1").Value = surnom
            surnom = ""
            If Form2._Text_free_2.Tag = "1" Then surnom = Form2._Text_free_2.Text
            If Form2._combo_free_2.Tag = "1" Then surnom = Form2._combo_free_2.Text
            oRs.Fields("free2").Value = surnom
            surnom = ""
            If Form2._Text_free_3.Tag = "1" Then surnom = Form2._Text_free_3.Text
            If Form2._combo_free_3.Tag = "1" Then surnom = Form2._combo_free_3.Text
            oRs.Fields("free3").Value = surnom

            ' Both first-name fields are cut to their first 30 characters; shorter text is stored
            ' unchanged.
            oRs.Fields("prenoms").Value = Microsoft.VisualBasic.Left(Form2.TextBox_prenoms.Text, 30)
            oRs.Fields("prenomUtilise").Value = Microsoft.VisualBasic.Left(Form2.TextBox_prenom_utilise.Text, 30)
            oRs.Fields("INS-A").Value = Form2.TextBox_INS.Text
            oRs.Fields("code_INSEE").Value = Form2.TextBox_INSEE.Text
            oRs.Fields("lnaiss").Value = Form2.lnaiss.Text
            oRs.Fields("adresse").Value = Form2.adresse.Text
            oRs.Fields("profession").Value = Form2.Combopro.Text
            oRs.Fields("tel").Value = Form2.tel.Text
            oRs.Fields("telsup0").Value = Form2._Text_phone_0.Text
            oRs.Fields("telsup1").Value = Form2._Text_phone_1.Text
            oRs.Fields("telsup2").Value = Form2._Text_phone_2.Text
            oRs.Fields("telsup3").Value = Form2._Text_phone_3.Text
            oRs.Fields("telsup4").Value = Form2._Text_phone_4.Text
            oRs.Fields("telsup5").Value = Form2._Text_phone_5.Text
            oRs.Fields("telsup6").Value = Form2._Text_phone_6.Text
            oRs.Fields("telsup7").Value = Form2._Text_phone_7.Text

            oRs.Fields("telp").Value = Form2.telp.Text
            oRs.Fields("ville").Value = Form2.ville.Text
            oRs.Fields("CP").Value = Form2.CP.Text
            oRs.Fields("divers").Value = Form2.divers.Text
            oRs.Fields("Sexe").Value = sexe
            oRs.Fields("secu").Value = Form2.secu.Text
            ' With the AnteStruct option at 0 (also the default when the key is missing), the
            ' free-text history fields are written here; any other value leaves them out of this
            ' row.
            resultat = GetPrivateProfileInt("option", "AnteStruct", 0, structures_publiques_generales.Filenameini)
            If resultat = 0 Then
                oRs.Fields("antecedent").Value = Form2.antecedent.Text
                oRs.Fields("antechi").Value = Form2.antechi.Text
                oRs.Fields("antefa").Value = Form2.antefa.Text
                oRs.Fields("antetrans").Value = Form2.antetrans.Text
                oRs.Fields("anteob").Value = Form2.anteobste.Text
                oRs.Fields("allergie").Value = Form2.allergies.Text
                oRs.Fields("ante5").Value = Form2.ante5.Text
            End If
            ' Each identity field's text colour is stored as an OLE colour integer next to its
            ' value.
            oRs.Fields("fcnom").Value = ColorTranslator.ToOle(Form2.nom.ForeColor)
            oRs.Fields("fcprenom").Value = ColorTranslator.ToOle(Form2.Prenom.ForeColor)
            oRs.Fields("fcdnaiss").Value = ColorTranslator.ToOle(Form2.dnaiss.ForeColor)
            oRs.Fields("fclnaiss").Value = ColorTranslator.ToOle(Form2.lnaiss.ForeColor)
            oRs.Fields("fctel").Value = ColorTranslator.ToOle(Form2.tel.ForeColor)
            oRs.Fields("fctelp").Value = ColorTranslator.ToOle(Form2.telp.ForeColor)
            oRs.Fields("fcadresse").Value = ColorTranslator.ToOle(Form2.adresse.ForeColor)
            oRs.Fields("fcville").Value = ColorTranslator.ToOle(Form2.ville.ForeColor)
            oRs.Fields("fccp").Value = ColorTranslator.ToOle(Form2.CP.ForeColor)
            oRs.Fields("fcsecu").Value = ColorTranslator.ToOle(Form2.secu.ForeColor)
            oRs.Fields("gps").Value = Form2.Combogps.Text
            oRs.Fields("secuassu").Value = Form2.Asecu.Text
            oRs.Fields("clesecuassu").Value = Form2.Aclefsecu.Text
            oRs.Fields("nomassu").Value = Form2.Anom.Text
            oRs.Fields("prenomassu").Value = Form2.Aprenom.Text
            oRs.Fields("adresseassu").Value = Form2.Aadresse.Text
            oRs.Fields("cpassu").Value = Form2.Acp.Text
            oRs.Fields("villeassu").Value = Form2.ComboAville.Text
            ' The column is cleared first so it stays empty when neither option is checked. The
            ' situation column below follows the same pattern, and options 2 and 4 also store a
            ' note, taken from different boxes.
            oRs.Fields("mrassu").Value = ""
            If Form2._Option4_0.Checked = True Then oRs.Fields("mrassu").Value = "V"
            If Form2._Option4_1.Checked = True Then oRs.Fields("mrassu").Value = "A"
            oRs.Fields("situassu").Value = ""
            If Form2._Option3_0.Checked = True Then oRs.Fields("situassu").Value = "0"
            If Form2._Option3_1.Checked = True Then oRs.Fields("situassu").Value = "1"
            If Form2._Option3_2.Checked = True Then
                oRs.Fields("situassu").Value = "2"
                oRs.Fields("notesituassu").Value = Form2.datesitu.Text
            End If
            If Form2._Option3_3.Checked = True Then oRs.Fields("situassu").Value = "3"
            If Form2._Option3_4.Checked = True Then
                oRs.Fields("situassu").Value = "4"
                oRs.Fields("notesituassu").Value = Form2.notesitu.Text
            End If
            ' CheckState values other than 0 (checked or indeterminate) both store "1".
            If Form2.Check1.CheckState <> 0 Then oRs.Fields("pguerre").Value = "1" Else oRs.Fields("pguerre").Value = ""
            oRs.Fields("lienassu").Value = ""

            If Form2._Option5_0.Checked = True Then oRs.Fields("lienassu").Value = "0"
            If Form2._Option5_1.Checked = True Then oRs.Fields("lienassu").Value = "1"
            If Form2._Option5_2.Checked = True Then oRs.Fields("lienassu").Value = "2"
            If Form2._Option5_3.Checked = True Then oRs.Fields("lienassu").Value = "3"
            If Form2._Option5_4.Checked = True Then oRs.Fields("lienassu").Value = "4"
            If Form2.Check2.CheckState <> 0 Then oRs.Fields("pension").Value = "1" Else oRs.Fields("pension").Value = ""
            oRs.Fields("poids").Value = Trim(Form2._textinf1_0.Text)
            oRs.Fields("taille").Value = Trim(Form2._textinf1_1.Text)
            oRs.Fields("pouls").Value = Trim(Form2._textinf1_2.Text)
            oRs.Fields("tamax").Value = Trim(Form2._textinf1_3.Text)
            oRs.Fields("tamin").Value = Trim(Form2._textinf1_4.Text)
            ' Measurement dates left blank are stored as 0; filled ones are stored as typed text.
            If Form2._textinf2_0.Text = "" Then oRs.Fields("dpoids").Value = 0 Else oRs.Fields("dpoids").Value = Form2._textinf2_0.Text
            If Form2._textinf2_1.Text = "" Then oRs.Fields("dtaille").Value = 0 Else oRs.Fields("dtaille").Value = Form2._textinf2_1.Text
            If Form2._textinf2_2.Text = "" Then oRs.Fields("dpouls").Value = 0 Else oRs.Fields("dpouls").Value = Form2._textinf2_2.Text
            If Form2._textinf2_3.Text = "" Then oRs.Fields("dtamax").Value = 0 Else oRs.Fields("dtamax").Value = Form2._textinf2_3.Text
            If Form2._textinf2_4.Text = "" Then oRs.Fields("dtamin").Value = 0 Else oRs.Fields("dtamin").Value = Form2._textinf2_4.Text
            If Form2.SSCheck1.Checked = True Then oRs.Fields("lentilles").Value = "1" Else oRs.Fields("lentilles").Value = ""
            If Form2.SSCheck2.Checked = True Then oRs.Fields("pdent").Value = "1" Else oRs.Fields("pdent").Value = ""
            ' On a new patient, a blank creatinine date or DateAmeno is stored as the current date
            ' and time, whereas the edit path stores 0 for the same case.
            If Form2._textinf2_5.Text = "" Then oRs.Fields("dcreatinine").Value = Date.Now Else oRs.Fields("dcreatinine").Value = Form2._textinf2_5.Text
            If Form2._textinf2_6.Text = "" Then oRs.Fields("DateAmeno").Value = Date.Now Else oRs.Fields("DateAmeno").Value = Form2._textinf2_6.Text

            ' Unchecked breastfeeding still writes a date, the current time, alongside an empty
            ' flag.
            If Form2.SSCheckAllait.Checked = True Then
                oRs.Fields("Allaitement").Value = "1"
                If Form2._textinf2_8.Text = "" Then oRs.Fields("dateAllait").Value = Date.Now Else oRs.Fields("dateAllait").Value = Form2._textinf2_8.Text
            Else
                oRs.Fields("Allaitement").Value = ""
                oRs.Fields("dateAllait").Value = Date.Now
            End If


            ' A blank DFG and its date both store 0; otherwise the trimmed text is stored.
            If Form2._textinf1_7.Text = "" Then oRs.Fields("DFG").Value = 0 Else oRs.Fields("DFG").Value = Trim(Form2._textinf1_7.Text)
            If Form2._textinf2_7.Text = "" Then oRs.Fields("dateDFG").Value = 0 Else oRs.Fields("dateDFG").Value = Form2._textinf2_7.Text
            If Not IsDBNull(Form2.compAuteurPhysio) Then
                oRs.Fields("compAuteurPhysio").Value = Form2.getCompAuteurPhysio
            Else
                oRs.Fields("compAuteurPhysio").Value = ""
            End If

            ' Only the last character of the liver-failure combo matters: text ending in "A", "B"
            ' or "C" stores that letter, and any other ending, including empty text, stores an
            ' empty string.
            Select Case Microsoft.VisualBasic.Right(Form2.ComboHepatique.Text, 1)
                Case "A", "B", "C"
                    oRs.Fields("InsuffisanceHepatique").Value = Microsoft.VisualBasic.Right(Form2.ComboHepatique.Text, 1)
                Case Else
                    oRs.Fields("InsuffisanceHepatique").Value = ""
            End Select
            ' Item 0 of the transmission list feeds auto_trans; items 1 and 2 feed the two MSS
            ' columns further down.
            oRs.Fields("auto_trans").Value = bool2string(Form2.CheckedListBox_trans.GetItemChecked(0))
            ' A new patient always gets a history entry for the transmission authorisation, built
            ' from birth name, first name, the social security number as typed and the new
            ' identifier.
            Dim donn As New structures_publiques_cartevitale.donnpatass
            donn.nomNaissance = Form2.nomjf.Text
            donn.prenom = Form2.Prenom.Text
            donn.numeroimm = Form2.secu.Text
            donn.identPatient = Ident
            ' The API copies the RPPS value into a 255-space buffer, reading at most 250
            ' characters. The returned length keeps only the characters actually read, and the
            ' national identifier is set just before the history entry is written.
            Dim st3 As String = Microsoft.VisualBasic.Space(255)
            resultat = GetPrivateProfileString("licence", "RPPS", "", st3, 250, structures_publiques_generales.Filenameini)
            ServiceCommon.id_National = Microsoft.VisualBasic.Left(st3, resultat)
            Teleservices.INSservice.logMessageSimpleFISI_INS_HISTO(donn, "L'autorisation d'envoi au dmp a été changée à " & IIf(Form2.CheckedListBox_trans.GetItemChecked(0) = True, "Autorisé", "Interdit"), Nothing)
            oRs.Fields("auto_trans_MSS_pat").Value = bool2string(Form2.CheckedListBox_trans.GetItemChecked(1))
            oRs.Fields("auto_trans_MSS_med").Value = bool2string(Form2.CheckedListBox_trans.GetItemChecked(2))
            oRs.Fields("pautres").Value = Form2.Text13.Text
            If Form2.CheckALD.CheckState = 1 Then oRs.Fields("ald").Value = "1" Else oRs.Fields("ald").Value = "0"

            ' The tick marker is written only when the label holds text, and Option1 only when the
            ' varoption1 setting is non-empty.
            If Form2.Labelcoche.Text <> "" Then oRs.Fields("coche").Value = Trim(Form2.Labelcoche.Text)
            If varoption1 <> "" Then oRs.Fields("Option1").Value = Form2.Check3D1.Checked
            ' Update commits the new row. After this, varnouveau returns to 0 and identgene takes
            ' the new identifier before savemedtrait and savetld run.
            oRs.Update()
            ' In file-number mode 0 the form is refreshed to show the identifier that was just
            ' stored as the file number.
            If varnumdossier = 0 Then Form2.numdossier.Text = Ident
            varnouveau = 0
            identgene = Ident
            Form2.Bt_liens.Enabled = True
            Form2.savemedtrait()
            savetld()

            ' The new patient becomes the current one in the ini file's [dossier] section, key
            ' patient.
            Dim tra As Object = WritePrivateProfileString("dossier", "patient", identgene, structures_publiques_generales.Filenameini)
            SaveIniUti()


            'On lance l'api sur un nouveau patient
            'Cette procédure est lancée à ce moment là pour avoir accès aux données saisies par l'utilisateur
            If (nouveauPatientAppelerINS) Then
                ' The creation flag is True only while nouveauPatientINS runs and is reset right
                ' after it returns.
                EnCreationNouveauPatient = True
                nouveauPatientINS(True)
                EnCreationNouveauPatient = False
            End If


            ' Sex is sent as "M" only when masculin is checked; feminine and indeterminate both go
            ' out as "F". The NIR is left empty, and the INSEE place code is used as the birth
            ' place.
            If g_INSI Then

                Dim individusINS As New Structures_publiques_services.INDIVIDU_INS
                individusINS.sexe = IIf(Form2.masculin.Checked, "M", "F")
                individusINS.prenoms = Form2.TextBox_prenoms.Text
                individusINS.LieuNaissance = Form2.TextBox_INSEE.Text
                individusINS.NirIndividu = ""
                individusINS.nom_naissance = Form2.nomjf.Text
                Teleservices.structures_publiques_generalesVB.teleservices_lib_dmp.setIndividuINS(identgene, individusINS)

                ' The verification-only flag is on only for the length of the query handler call
                ' and is switched off again right after.
                If Form2.insUtilise Then
                    Teleservices.INSservice.verificationSeulementSansInterface = True
                    MDIform1.mdiform_instance.INS_Interroger_Click(Nothing, New EventArgs)
                    Teleservices.INSservice.verificationSeulementSansInterface = False
                End If
                'si on a un acte de naissance.
                If Form2.identiteUtilise.Length > 0 Then
                    Teleservices.structures_publiques_generalesVB.teleservices_lib_dmp.setStatutIdentite(Structures_publiques_services.statutIdentite.VIDE_CERTIFIEE, Form2.identiteUtilise, Nothing)
                End If

                Form2.PictureBox_INS.Visible = True
            End If

        Else

            ' Resetting Tag marks the form as saved, which makes the guard at the top return early
            ' on the next call.
            Form2.Tag = 0


            ' Before anything changes, a blank birth name is filled from the usage name and the
            ' current identity is kept in indiv. The identity change is reported only when a birth
            ' date is present, with an empty sex when neither H nor F is checked.
            If g_INSI Then
                If Form2.nomjf.Text = "" Then
                    Form2.nomjf.Text = Form2.nom.Text
                End If
                indiv = DMP.Mobjet.ins_individu_courant
                If Trim(Form2.dnaiss.Text) <> "" Then
                    Dim sex As String = ""
                    If Form2.masculin.Checked = True Then
                        sex = "H"
                    ElseIf Form2.feminin.Checked = True Then
                        sex = "F"
                    End If
                    modificationPatientEnvoyeDMP = DMP.dmp.logModificationIdentite(identgene, Trim(Form2.nom.Text), Trim(Form2.Prenom.Text), Trim(Form2.nomjf.Text), Trim(Form2.dnaiss.Text), Trim(Form2.lnaiss.Text), sex, "")
                End If
            End If
            ' The UPDATE is built as one string: each text value is trimmed and its double quotes
            ' doubled, so ab"c is written as "ab""c" inside the literal. Colours go in as quoted
            ' OLE integers.
            sqlstr = "update distinctrow patient set patient.nom =""" & Trim(Form2.nom.Text).Replace("""", """""") & """,patient.fcnom = """ & Trim(ColorTranslator.ToOle(Form2.nom.ForeColor)) & """"
            sqlstr = sqlstr & ", patient.datemaj = """ & Now.ToString("dd/MM/yyyy HH:mm:ss") & """"
            sqlstr = sqlstr & ", patient.datemajgene =""" & Now.ToString("dd/MM/yyyy HH:mm:ss") & """"
            sqlstr = sqlstr & ", patient.prenom = """ & Trim(Form2.Prenom.Text).Replace("""", """""") & """,patient.fcprenom = """ & Trim(ColorTranslator.ToOle(Form2.Prenom.ForeColor)) & """"
            sqlstr = sqlstr & ", patient.nomjf = """ & Trim(Form2.nomjf.Text).Replace("""", """""") & """"
            ' A blank birth date stores the "00:00:00" placeholder, but its colour is written in
            ' both branches.
            If Form2.dnaiss.Text <> "" Then
                sqlstr = sqlstr & ", patient.dnaiss = """ & Trim(Form2.dnaiss.Text).Replace("""", """""") & """,patient.fcdnaiss = """ & Trim(ColorTranslator.ToOle(Form2.dnaiss.ForeColor)) & """"
            Else
                sqlstr = sqlstr & ", patient.dnaiss = ""00:00:00"",patient.fcdnaiss = """ & Trim(ColorTranslator.ToOle(Form2.dnaiss.ForeColor)) & """"
            End If

            ' The death date comes from the label's Tag, not its text; an empty Tag stores the
            ' placeholder.
            If Form2.Label_deces.Tag <> "" Then
                sqlstr = sqlstr & ", patient.ddeces = """ & Trim(Form2.Label_deces.Tag).Replace("""", """""") & """"
            Else
                sqlstr = sqlstr & ", patient.ddeces = ""00:00:00"""
            End If


            sqlstr = sqlstr & ", patient.lnaiss = """ & Trim(Form2.lnaiss.Text).Replace("""", """""") & """,patient.fclnaiss = """ & Trim(ColorTranslator.ToOle(Form2.lnaiss.ForeColor)) & """"
            sqlstr = sqlstr & ", patient.tel = """ & Trim(Form2.tel.Text).Replace("""", """""") & """,patient.fctel = """ & Trim(ColorTranslator.ToOle(Form2.tel.ForeColor)) & """"
            surnom = ""
            If Form2._Text_free_0.Tag = "1" Then surnom = Trim(Form2._Text_free_0.Text)
            If Form2._combo_free_0.Tag = "1" Then surnom = Trim(Form2._combo_free_0.Text)
            sqlstr = sqlstr & ", patient.free0 = """ & surnom.Replace("""", """""") & """"
            surnom = ""
            If Form2._Text_free_1.Tag = "1" Then surnom = Trim(Form2._Text_free_1.Text)
            If Form2._combo_free_1.Tag = "1" Then surnom = Trim(Form2._combo_free_1.Text)
            sqlstr = sqlstr & ", patient.free1 = """ & surnom.Replace("""", """""") & """"
            surnom = ""
            If Form2._Text_free_2.Tag = "1" Then surnom = Trim(Form2._Text_free_2.Text)
            If Form2._combo_free_2.Tag = "1" Then surnom = Trim(Form2._combo_free_2.Text)
            sqlstr = sqlstr & ", patient.free2 = """ & surnom.Replace("""", """""") & """"
            surnom = ""
            If Form2._Text_free_3.Tag = "1" Then surnom = Trim(Form2._Text_free_3.Text)
            If Form2._combo_free_3.Tag = "1" Then surnom = Trim(Form2._combo_free_3.Text)
            sqlstr = sqlstr & ", patient.free3 = """ & surnom.Replace("""", """""") & """"
            sqlstr = sqlstr & ", patient.telsup0 = """ & Trim(Form2._Text_phone_0.Text).Replace("""", """""") & """"
            sqlstr = sqlstr & ", patient.telsup1 = """ & Trim(Form2._Text_phone_1.Text).Replace("""", """""") & """"
            sqlstr = sqlstr & ", patient.telsup2 = """ & Trim(Form2._Text_phone_2.Text).Replace("""", """""") & """"
            sqlstr = sqlstr & ", patient.telsup3 = """ & Trim(Form2._Text_phone_3.Text).Replace("""", """""") & """"
            sqlstr = sqlstr & ", patient.telsup4 = """ & Trim(Form2._Text_phone_4.Text).Replace("""", """""") & """"
            sqlstr = sqlstr & ", patient.telsup5 = """ & Trim(Form2._Text_phone_5.Text).Replace("""", """""") & """"
            sqlstr = sqlstr & ", patient.telsup6 = """ & Trim(Form2._Text_phone_6.Text).Replace("""", """""") & """"
            sqlstr = sqlstr & ", patient.telsup7 = """ & Trim(Form2._Text_phone_7.Text).Replace("""", """""") & """"
            sqlstr = sqlstr & ", patient.telp = """ & Trim(Form2.telp.Text).Replace("""", """""") & """,patient.fctelp = """ & Trim(ColorTranslator.ToOle(Form2.telp.ForeColor)) & """"
            sqlstr = sqlstr & ", patient.adresse = """ & Trim(Form2.adresse.Text).Replace("""", """""") & """,patient.fcadresse = """ & Trim(ColorTranslator.ToOle(Form2.adresse.ForeColor)) & """"
            sqlstr = sqlstr & ", patient.ville= """ & Trim(Form2.ville.Text).Replace("""", """""") & """,patient.fcville = """ & Trim(ColorTranslator.ToOle(Form2.ville.ForeColor)) & """"
            sqlstr = sqlstr & ", patient.profession= """ & Trim(Form2.Combopro.Text).Replace("""", """""") & """"
            sqlstr = sqlstr & ", patient.cp= """ & Trim(Form2.CP.Text).Replace("""", """""") & """,patient.fccp = """ & Trim(ColorTranslator.ToOle(Form2.CP.ForeColor)) & """"
            ' Spaces are removed from the social security number before trimming and quoting, so
            ' "1 23 45" is stored as "12345".
            sqlstr = sqlstr & ", patient.secu= """ & Trim(replacecaractère(Form2.secu.Text, " ", "")).Replace("""", """""") & """,patient.fcsecu = """ & Trim(ColorTranslator.ToOle(Form2.secu.ForeColor)) & """"
            ' CInt of a Boolean gives -1 for True and 0 for False, so a checked box stores -1 in
            ' option1.
            If varoption1 <> "" Then
                resultat = CInt(Form2.Check3D1.Checked)
                sqlstr = sqlstr & ", patient.option1= " & resultat & ""
            End If
            ' These two values are added without quotes, so the SQL relies on bool2string
            ' returning text that Jet reads as a literal.
            sqlstr = sqlstr & ", patient.auto_trans_MSS_pat= " & bool2string(Form2.CheckedListBox_trans.GetItemChecked(1)) & ""
            sqlstr = sqlstr & ", patient.auto_trans_MSS_med= " & bool2string(Form2.CheckedListBox_trans.GetItemChecked(2)) & ""

            ' Unlike the insert path, the edit path stores "I" when neither H nor F is checked,
            ' even if indeterminate is not selected.
            If Form2.masculin.Checked = True Then
                sexe = "H"
            ElseIf Form2.feminin.Checked = True Then
                sexe = "F"
            Else
                sexe = "I"
            End If
            sqlstr = sqlstr & ", patient.sexe= """ & Trim(sexe) & """"
            ' The identifier is written unquoted, which requires identgene to hold a numeric
            ' identifier.
            sqlstr = sqlstr & " where patient.identifiant=" & Trim(identgene)
            ' The error handler covers only the Execute call: a failure there jumps to Rollb, and
            ' On Error GoTo 0 restores normal error raising before the commit and the rest of the
            ' method.
            Teleservices.UpgradeSupport.DAODBEngine_definst.BeginTrans()
            On Error GoTo Rollb
            mydb.Execute(sqlstr, dbOptions)
            On Error GoTo 0
            Teleservices.UpgradeSupport.DAODBEngine_definst.CommitTrans()
            ' The edited row is reopened and positioned with FindFirst so that columns left out of
            ' the UPDATE (insurance, measurements, flags, identity fields) can be written through
            ' Edit/Update.
            Msg = "select * from patient where patient.identifiant = " & Trim(identgene)
            oRs = mydb.OpenRecordset(Msg, RecordsetTypeEnum.dbOpenDynaset, dbOptions)

            Dim strSearch As String = "identifiant = " & Trim(identgene)
            oRs.FindFirst(strSearch)
            oRs.Edit()
            ' IsDate is used here where the insert path uses IsDateValid; an invalid value stores
            ' the "00:00:00" placeholder.
            If IsDate(Form2.DatecreTP.Value) Then
                oRs.Fields("datecre").Value = Convert.ToDateTime(Form2.DatecreTP.Value).ToString("dd/MM/yyyy")
            Else
                oRs.Fields("datecre").Value = "00:00:00"
            End If
            ' Both conditions must hold, so "0" and "" store an empty rank, while "3" is stored as
            ' typed.
            If Val(Form2.ranggem.Text) <> 0 And Form2.ranggem.Text <> "" Then oRs.Fields("ranggem").Value = Form2.ranggem.Text Else oRs.Fields("ranggem").Value = ""

            ' In file-number mode 0 the stored number is left as it was, equal to the identifier
            ' from creation.
            If (varnumdossier <> 0) Then oRs.Fields("numdossier").Value = Trim(Form2.numdossier.Text)
            resultat = GetPrivateProfileInt("option", "AnteStruct", 0, structures_publiques_generales.Filenameini)
            If resultat = 0 Then
                oRs.Fields("allergie").Value = Trim(Form2.allergies.Text)
                oRs.Fields("antecedent").Value = Trim(Form2.antecedent.Text)
                oRs.Fields("antechi").Value = Trim(Form2.antechi.Text)
                oRs.Fields("antetrans").Value = Trim(Form2.antetrans.Text)
                oRs.Fields("anteob").Value = Trim(Form2.anteobste.Text)
                oRs.Fields("antefa").Value = Trim(Form2.antefa.Text)
                oRs.Fields("ante5").Value = Trim(Form2.ante5.Text)
            End If
            oRs.Fields("divers").Value = Trim(Form2.divers.Text)
            ' Only the first 10 characters of the combo text are stored.
            oRs.Fields("gps").Value = Microsoft.VisualBasic.Left(Form2.Combogps.Text, 10)
            ' Spaces are removed from the insured person's number in the same way as from the
            ' patient's number in the UPDATE.
            oRs.Fields("secuassu").Value = Trim(replacecaractère(Form2.Asecu.Text, " ", ""))
            oRs.Fields("clesecuassu").Value = Form2.Aclefsecu.Text
            oRs.Fields("nomassu").Value = Form2.Anom.Text
            oRs.Fields("prenomassu").Value = Form2.Aprenom.Text
            oRs.Fields("adresseassu").Value = Form2.Aadresse.Text
            oRs.Fields("cpassu").Value = Form2.Acp.Text
            oRs.Fields("villeassu").Value = Form2.ComboAville.Text
            If IsDBNull(Form2.Aregime.Text) Then oRs.Fields("regime").Value = "" Else oRs.Fields("regime").Value = Form2.Aregime.Text
            ' Fund and centre go through Val, so "12a" is stored as 12 and "" as 0.
            If IsDBNull(Form2.Acaisse.Text) Then oRs.Fields("caissegest").Value = "" Else oRs.Fields("caissegest").Value = Val(Form2.Acaisse.Text)
            If IsDBNull(Form2.Acentre.Text) Then oRs.Fields("centregest").Value = "" Else oRs.Fields("centregest").Value = Val(Form2.Acentre.Text)

            oRs.Fields("mrassu").Value = ""
            If Form2.Combo4.Text <> "" Then oRs.Fields("Titre").Value = Trim(Form2.Combo4.Text) Else oRs.Fields("Titre").Value = ""
            If Form2._Option4_0.Checked = True Then oRs.Fields("mrassu").Value = "V"
            If Form2._Option4_1.Checked = True Then oRs.Fields("mrassu").Value = "A"
            oRs.Fields("situassu").Value = ""
            If Form2._Option3_0.Checked = True Then oRs.Fields("situassu").Value = "0"
            If Form2._Option3_1.Checked = True Then oRs.Fields("situassu").Value = "1"
            If Form2._Option3_2.Checked = True Then
                oRs.Fields("situassu").Value = "2"
                oRs.Fields("notesituassu").Value = Form2.datesitu.Text
            End If
            If Form2._Option3_3.Checked = True Then oRs.Fields("situassu").Value = "3"
            If Form2._Option3_4.Checked = True Then
                oRs.Fields("situassu").Value = "4"
                oRs.Fields("notesituassu").Value = Form2.notesitu.Text
            End If

            If Form2.Check1.CheckState <> 0 Then oRs.Fields("pguerre").Value = "1" Else oRs.Fields("pguerre").Value = ""
            ' IsDBNull is checked first so a Null convention counts as empty and gets varnomdoc.
            If Form2.SSCheck4.Checked = True Then
                If IsDBNull(oRs.Fields("convention").Value) Or oRs.Fields("convention").Value = "" Then oRs.Fields("convention").Value = varnomdoc
            Else
                oRs.Fields("convention").Value = ""
            End If

            oRs.Fields("lienassu").Value = ""
            If Form2._Option5_0.Checked = True Then oRs.Fields("lienassu").Value = "0"
            If Form2._Option5_1.Checked = True Then oRs.Fields("lienassu").Value = "1"
            If Form2._Option5_2.Checked = True Then oRs.Fields("lienassu").Value = "2"
            If Form2._Option5_3.Checked = True Then oRs.Fields("lienassu").Value = "3"
            If Form2._Option5_4.Checked = True Then oRs.Fields("lienassu").Value = "4"
            If Form2.Check2.CheckState <> 0 Then oRs.Fields("pension").Value = "1" Else oRs.Fields("pension").Value = ""
            If Form2.CheckALD.CheckState = 1 Then oRs.Fields("ald").Value = "1" Else oRs.Fields("ald").Value = "0"
            oRs.Fields("poids").Value = Form2._textinf1_0.Text
            oRs.Fields("taille").Value = Form2._textinf1_1.Text
            oRs.Fields("pouls").Value = Form2._textinf1_2.Text
            oRs.Fields("tamax").Value = Form2._textinf1_3.Text
            oRs.Fields("tamin").Value = Form2._textinf1_4.Text
            If Form2._textinf2_0.Text = "" Then oRs.Fields("dpoids").Value = 0 Else oRs.Fields("dpoids").Value = Form2._textinf2_0.Text
            If Form2._textinf2_1.Text = "" Then oRs.Fields("dtaille").Value = 0 Else oRs.Fields("dtaille").Value = Form2._textinf2_1.Text
            If Form2._textinf2_2.Text = "" Then oRs.Fields("dpouls").Value = 0 Else oRs.Fields("dpouls").Value = Form2._textinf2_2.Text
            If Form2._textinf2_3.Text = "" Then oRs.Fields("dtamax").Value = 0 Else oRs.Fields("dtamax").Value = Form2._textinf2_3.Text
            If Form2._textinf2_4.Text = "" Then oRs.Fields("dtamin").Value = 0 Else oRs.Fields("dtamin").Value = Form2._textinf2_4.Text
            If Form2.SSCheck1.Checked = True Then oRs.Fields("lentilles").Value = "1" Else oRs.Fields("lentilles").Value = ""
            If Form2.SSCheck2.Checked = True Then oRs.Fields("pdent").Value = "1" Else oRs.Fields("pdent").Value = ""
            oRs.Fields("pautres").Value = Form2.Text13.Text
            oRs.Fields("Creatinine").Value = Trim(Form2._textinf1_5.Text)
            If Form2._textinf2_5.Text = "" Then oRs.Fields("dcreatinine").Value = 0 Else oRs.Fields("dcreatinine").Value = Form2._textinf2_5.Text
            If Form2._textinf2_6.Text = "" Then oRs.Fields("DateAmeno").Value = 0 Else oRs.Fields("DateAmeno").Value = Form2._textinf2_6.Text
            ' Nested single-line If: blank stores 0, numeric text stores the trimmed value, and
            ' non-numeric text leaves the column as it was.
            If Form2._textinf1_7.Text = "" Then oRs.Fields("DFG").Value = 0 Else If IsNumeric(Trim(Form2._textinf1_7.Text)) Then oRs.Fields("DFG").Value = Trim(Form2._textinf1_7.Text)
            If Not IsNothing(Form2.compAuteurPhysio) Then
                oRs.Fields("compAuteurPhysio").Value = Form2.getCompAuteurPhysio
            Else
                oRs.Fields("compAuteurPhysio").Value = ""
            End If
            If Form2._textinf2_7.Text = "" Then oRs.Fields("dateDFG").Value = 0 Else oRs.Fields("dateDFG").Value = Form2._textinf2_7.Text
            ' In the edit path a missing or unused breastfeeding date is stored as 0 rather than
            ' the current time.
            If Form2.SSCheckAllait.Checked = True Then
                oRs.Fields("Allaitement").Value = "1"
                If Form2._textinf2_8.Text = "" Then oRs.Fields("dateAllait").Value = 0 Else oRs.Fields("dateAllait").Value = Form2._textinf2_8.Text
            Else
                oRs.Fields("Allaitement").Value = ""
                oRs.Fields("dateAllait").Value = 0
            End If
            Select Case Microsoft.VisualBasic.Right(Form2.ComboHepatique.Text, 1)
                Case "A", "B", "C"
                    oRs.Fields("InsuffisanceHepatique").Value = Microsoft.VisualBasic.Right(Form2.ComboHepatique.Text, 1)
                Case Else
                    oRs.Fields("InsuffisanceHepatique").Value = ""
            End Select
            ' The authorisation is rewritten, logged and shown on the form only when it differs
            ' from the stored value, so saving without a change adds no history entry. The entry
            ' uses Ident, and the number without spaces.
            If oRs.Fields("auto_trans").Value <> bool2string(Form2.CheckedListBox_trans.GetItemChecked(0)) Then
                oRs.Fields("auto_trans").Value = bool2string(Form2.CheckedListBox_trans.GetItemChecked(0))
                Dim donn As New structures_publiques_cartevitale.donnpatass
                donn.nomNaissance = Form2.nomjf.Text
                donn.prenom = Form2.Prenom.Text
                donn.numeroimm = Form2.secu.Text.Replace(" ", "")
                donn.identPatient = Ident
                Teleservices.INSservice.logMessageSimpleFISI_INS_HISTO(donn, "L'autorisation d'envoi au dmp a été changée à " & IIf(Form2.CheckedListBox_trans.GetItemChecked(0) = True, "Autorisé", "Interdit"), Nothing)
                Form2.autorisationEnvoiDMP = bool2string(Form2.CheckedListBox_trans.GetItemChecked(0))
                Form2.rafraichirStatutDMP()
            End If
            oRs.Fields("auto_trans_MSS_pat").Value = bool2string(Form2.CheckedListBox_trans.GetItemChecked(1))
            oRs.Fields("auto_trans_MSS_med").Value = bool2string(Form2.CheckedListBox_trans.GetItemChecked(2))

            oRs.Fields("prenoms").Value = Microsoft.VisualBasic.Left(Form2.TextBox_prenoms.Text, 30)
            oRs.Fields("prenomUtilise").Value = Microsoft.VisualBasic.Left(Form2.TextBox_prenom_utilise.Text, 30)
            oRs.Fields("INS-A").Value = Form2.TextBox_INS.Text
            oRs.Fields("code_INSEE").Value = Form2.TextBox_INSEE.Text
            ' This Update writes every column set through Edit since the FindFirst above.
            oRs.Update()

            ' For a locally qualified identity (RECUPEREE_QUALIFIEE or VALIDEE_QUALIFIEE), a
            ' change to a protected trait sets pasmaj. A trait counts as changed when its Tag is
            ' non-empty and differs from the text, or when the checked sex differs from mem_sexe
            ' (1 masculine, 2 feminine). Since And binds tighter than Or, each line is one trait:
            ' Tag "MARIE" with text "MARIA" triggers it.
            If g_INSI Then
                Dim statusIdentitePatientLocal As Structures_publiques_services.statutIdentite = Teleservices.structures_publiques_generalesVB.teleservices_lib_dmp.getStatutIdentite(identgene).Item1
                If statusIdentitePatientLocal = Structures_publiques_services.statutIdentite.RECUPEREE_QUALIFIEE Or statusIdentitePatientLocal = Structures_publiques_services.statutIdentite.VALIDEE_QUALIFIEE Then
                    If Form2.TextBox_prenoms.Tag <> "" And Form2.TextBox_prenoms.Tag <> Form2.TextBox_prenoms.Text Or
                                Form2.nomjf.Tag <> "" And Form2.nomjf.Tag <> Form2.nomjf.Text Or
                                Form2.lnaiss.Tag <> "" And Form2.lnaiss.Tag <> Form2.lnaiss.Text Or
                                Form2.dnaiss.Tag <> "" And Form2.dnaiss.Tag <> Form2.dnaiss.Text Or
                                Form2.masculin.Checked And Form2.mem_sexe <> 1 Or
                                Form2.feminin.Checked And Form2.mem_sexe <> 2 Then
                        pasmaj = True
                        Form2.rafraichirBtnINS()
                    End If
                End If
            Else
                ' Without the identity service but with g_DMP on, the identity is stored the same
                ' way as for a new patient under g_INSI.
                If g_DMP Then
                    Dim individusINS As New Structures_publiques_services.INDIVIDU_INS
                    individusINS.sexe = IIf(Form2.masculin.Checked, "M", "F")
                    individusINS.prenoms = Form2.TextBox_prenoms.Text

                    individusINS.LieuNaissance = Form2.TextBox_INSEE.Text
                    individusINS.NirIndividu = ""
                    individusINS.nom_naissance = Form2.nomjf.Text
                    Teleservices.structures_publiques_generalesVB.teleservices_lib_dmp.setIndividuINS(identgene, individusINS)
                End If
            End If

            ' A non-zero AnteStruct option sets the flag on the structured history control instead
            ' of the free-text columns written above.
            resultat = GetPrivateProfileInt("option", "AnteStruct", 0, structures_publiques_generales.Filenameini)
            If resultat <> 0 Then Form2.AnteStruct1.FMSaveAnteNS = True
            Form2.savemedtrait()
            savetld()

        End If

        ' Tags are refreshed after both paths, once the changed-trait comparison above has already
        ' used the old Tag values.
        Form2.rafraichitTags()
        ' The HL7 append can happen only after an edit, because only the edit path sets
        ' modificationPatientEnvoyeDMP. It also needs a birth date and no qualified-trait change.
        ' The message compares the identity kept in indiv with the refreshed one and is appended,
        ' after a CR LF, to TLSI/FisiINS_IHE_PAM.hl7 under the startup folder.
        If g_INSI Then
            If Trim(Form2.dnaiss.Text) <> "" And Not pasmaj Then
                If modificationPatientEnvoyeDMP Then
                    Dim statutIdentite As Structures_publiques_services.statutIdentite = Teleservices.structures_publiques_generalesVB.teleservices_lib_dmp.getStatutIdentite(identgene).Item1
                    Dim indivINSNouveau As Structures_publiques_services.INDIVIDU_INS = Teleservices.structures_publiques_generalesVB.teleservices_lib_dmp.rafraichirIndividusINS(identgene)
                    Dim message As String = Teleservices.mOutils.getLogModificationHL7(identgene, indiv, indivINSNouveau)
                    My.Computer.FileSystem.WriteAllText(System.Windows.Forms.Application.StartupPath & "/TLSI/FisiINS_IHE_PAM.hl7", vbCr & vbLf & message, True)
                End If
            End If
        End If
        ' A vexit of -1 ends the method here, skipping the navigation, menu setup and final reset
        ' below.
        If vexit = -1 Then Exit Sub
        ' After-save routing: 0, 1, 7, 8 and unknown values go back to the list. 2 stays on the
        ' form with saving disabled. 3 stays only when _Command3D6_0 is visible. 4 to 6 stay when
        ' either _Command3D6_0 or Panel3D7 is visible, so 5 with only Panel3D7 shown stays.
        Select Case vaftersave
            Case 0, 8
                golist(True)

            Case 1, 7
                golist(True)
            Case 2
                Form2.BTenregistrer2.Enabled = False
                ToolStripButton_Module.TSB_Button_enabled(MDIform1.ToolStrip1, "enregistrer", False)
                degriseobjet()
            Case 3
                If Form2._Command3D6_0.Visible = False Then
                    golist(True)
                Else
                    Form2.BTenregistrer2.Enabled = False
                    ToolStripButton_Module.TSB_Button_enabled(MDIform1.ToolStrip1, "enregistrer", False)
                    degriseobjet()
                End If
            Case 4, 5, 6
                If Form2._Command3D6_0.Visible = False And Form2.Panel3D7.Visible = False Then
                    golist(True)
                Else
                    Form2.BTenregistrer2.Enabled = False
                    ToolStripButton_Module.TSB_Button_enabled(MDIform1.ToolStrip1, "enregistrer", False)
                    degriseobjet()
                End If
            Case Else
                golist(True)
        End Select
        ' Every save that reaches this point rebuilds the menu and leaves varnouveau at 0.
        initmenuobjet()
        varnouveau = 0
        Exit Sub
' Reached only from a failed UPDATE Execute: the error is shown, a transaction is begun and rolled
' back, and a second message gives the error number. Resume Next then continues at the statement
' after the failed Execute, so the rest of the edit path still runs.
Rollb:
        MsgBox("SavFiche12 " & Err.Description)
        Teleservices.UpgradeSupport.DAODBEngine_definst.BeginTrans()
        Teleservices.UpgradeSupport.DAODBEngine_definst.Rollback()
        MsgBox("Une erreur n°: " & Err.Number & " est intervenue." & vbCrLf & Err.Description & vbCrLf &
        "Des informations risquent de ne pas être enregistrées sur cette fiche.", MsgBoxStyle.Critical, "Attention")
        Resume Next
        golist(True)
        Exit Sub
    End Sub

End Module
