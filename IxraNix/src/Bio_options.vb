' Maintains the biology lookup tables through two panels: TLP1 edits exam lines (label, unit, min,
' max, comment, family and exam type), and TLP2 edits either exam types or families, as chosen by
' TLP2.Tag. Both panels work on shared DAO recordsets. A list row is matched to its record by
' MoveFirst followed by Move(index), so each list must be filled from the same ordered query as
' the recordset it indexes. Novel1 (TLP1) and Neue (TLP2) decide whether a save adds a record or
' updates the one at the list index. Leaving the TLP2 panel reloads the TLP1 combos, and quitting
' refills Bio_Form's family and exam-type combos from the tables.
Option Strict Off
Option Explicit On
Imports DAO
Imports Teleservices.fonctionsCommunes
Partial Friend Class Bio_options
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' True while TLP1 is in new-line mode, so CmdEnregistrer_Click calls AddNew instead of editing
    ''' the current BIOREt record, and CaChange only checks that a label was typed.
    ''' </summary>
    Dim Novel1 As Boolean
    ''' <summary>
    ''' True during form load, so lstExam_SelectedIndexChanged does not move focus to TxtLibelle
    ''' while the form is still being built.
    ''' </summary>
    Dim first1 As Boolean
    ''' <summary>
    ''' While true, the field and exam-type change handlers skip CaChange.
    ''' </summary>
    Dim Sup1 As Boolean
    ''' <summary>
    ''' When true, CaChange leaves the save button as it is; the saves and the load set it back to
    ''' False.
    ''' </summary>
    Dim DejaChanger1 As Boolean

    ''' <summary>
    ''' True when the next TLP2 save must add a new exam type or family rather than rename the one
    ''' selected in LstExam2; ChargeFam and ChargeEx set it when their query returns no rows.
    ''' </summary>
    Dim Neue As Boolean
    Dim DejaChanG As Boolean
    Dim first As Boolean
    ''' <summary>The last "height,width" of TLP2 handled by TLP2_Resize (its Tag names the table the panel edits).</summary>
    Dim TailleTLP2 As String

    ''' <summary>
    ''' Fills LstExam2 with the family labels that start with Rech, keeping BioFam open on the same
    ''' ordered query so that list index n is record n. When nothing matches, it goes straight into
    ''' the new-family dialog.
    ''' </summary>
    Private Sub ChargeFam(ByRef Rech As String)

        LstExam2.Items.Clear()

        ' The Jet LIKE wildcard is "*", so Rech "Hém" gives the pattern 'Hém*', and Rech "*" gives
        ' '**', which matches every label.
        BioFam = BioBd.OpenRecordset("select id_fam, libelle_fam, creation_fam from biofamille where biofamille.libelle_fam like '" & MySQLConv(Rech) & "*' order by biofamille.libelle_fam ", RecordsetTypeEnum.dbOpenDynaset, dbOptions)
        ' Both EOF and BOF are set only on an empty result, which is the trigger for creating a
        ' family at once.
        If BioFam.EOF And BioFam.BOF Then
            Neue = True
            BTnouveau_Click(btNouveau, New System.EventArgs())
        Else
            Do While Not BioFam.EOF()
                BioFam.Edit()
                LstExam2.Items.Add(videsinull(BioFam.Fields("libelle_fam")))
                BioFam.MoveNext()
            Loop
            ' Rewinds so later MoveFirst/Move(index) calls and the delete handler start from a
            ' valid position.
            BioFam.MoveFirst()
            ModNormal()
            LstExam2.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' Reloads the family and exam-type combos of TLP1 with ValueDescriptionPair items, so
    ''' AfficheExam and CmdEnregistrer_Click can map between ids and combo entries.
    ''' </summary>
    Private Sub ChargeListe()

        BioReFam = BioBd.OpenRecordset("select * from BioFamille order by BioFamille.libelle_fam", RecordsetTypeEnum.dbOpenDynaset, dbOptions)
        CmbFamille.Items.Clear()
        If Not BioReFam.EOF() And Not BioReFam.BOF() Then
            ' The leading entry carries value 0, the id stored in a line that has no family. It is
            ' added only when the table has at least one row, so an empty table leaves the combo
            ' with no items at all.
            CmbFamille.Items.Add(New Declaration.ValueDescriptionPair(0, "N'appartient à aucun Examen"))
            Do While Not BioReFam.EOF()
                CmbFamille.Items.Add(New Declaration.ValueDescriptionPair(BioReFam.Fields("id_fam").Value, CStr(BioReFam.Fields("libelle_fam").Value)))
                BioReFam.MoveNext()
            Loop
        End If


        BioReEx = BioBd.OpenRecordset("select * from BioExamenType order by BioExamenType.libelle_ex_type", RecordsetTypeEnum.dbOpenDynaset, dbOptions)
        CmbExType.Items.Clear()
        If Not BioReEx.EOF() And Not BioReEx.BOF() Then
            CmbExType.Items.Add(New Declaration.ValueDescriptionPair(0, "N'appartient à aucun Examen"))
            Do While Not BioReEx.EOF()
                CmbExType.Items.Add(New Declaration.ValueDescriptionPair(BioReEx.Fields("id_ex_type").Value, CStr(BioReEx.Fields("libelle_ex_type").Value)))
                BioReEx.MoveNext()
            Loop
        End If
    End Sub

    ''' <summary>
    ''' Reloads every exam line into LstExam in label order and points BIOREt at the same recordset.
    ''' An empty table switches TLP1 straight into new-line mode.
    ''' </summary>
    Private Sub ChargeExam()
        Dim avant As Object

        Nettoyer()
        BIORE = BioBd.OpenRecordset("select * from BioLigneExamenType order by BioLigneExamenType.libelle_lign_ex_type ;", RecordsetTypeEnum.dbOpenDynaset, dbOptions)
        avant = False
        LstExam.Items.Clear()
        ' No lines exist, so the buttons go into edit mode and Novel1 is set. The next save then
        ' adds a record, with the creation date shown from Bio_Form's date picker.
        If BIORE.EOF And BIORE.BOF Then
            ModModif1()
            Nettoyer()
            LstExam.Items.Clear()
            LblDateCreation.Text = "Examen créé le : " & Bio_Form.DTPBio.Value
            Novel1 = True
            BIOREt = BIORE
        Else
            BIORE.MoveFirst()
            Do While Not BIORE.EOF()

                LstExam.Items.Add(BIORE.Fields("libelle_lign_ex_type").Value)
                BIORE.MoveNext()
            Loop
            BIORE.MoveFirst()
            ' BIOREt is the recordset that LstExam indices refer to. CmdRechercher_Click swaps in
            ' its filtered recordset, and this line restores the full one.
            BIOREt = BIORE
            ' Items.Clear left the index at -1, so this change fires lstExam_SelectedIndexChanged,
            ' which shows the first record through AfficheExam.
            LstExam.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' Enables the TLP1 save button when the form differs from the stored line. The nested branches
    ''' compare label, unit, min, max and comment in turn, resetting to False at each equal field,
    ''' so the button ends enabled if any one field differs. For example, an equal label with unit
    ''' "mg" against a stored "g" stops at the unit test with the button enabled.
    ''' </summary>
    Private Sub CaChange()
        If Not DejaChanger1 Then
            ' This test fails only when EOF and BOF are both set, that is, on an empty recordset,
            ' which is handled like a new line.
            If Not BIOREt.EOF() Or Not BIOREt.BOF() Then
                If Not Novel1 Then
                    BIOREt.Edit()
                    If Trim(TxtLibelle.Text) <> videsinull(BIOREt.Fields("libelle_lign_ex_type")) Then
                        CmdEnregistrer.Enabled = True
                    Else
                        CmdEnregistrer.Enabled = False
                        If Trim(TxtUnite.Text) <> videsinull(BIOREt.Fields("unite_lign_ex_type")) Then
                            CmdEnregistrer.Enabled = True
                        Else
                            CmdEnregistrer.Enabled = False
                            If Trim(TxtMin.Text) <> videsinull(BIOREt.Fields("min_lign_ex_type")) Then
                                CmdEnregistrer.Enabled = True
                            Else
                                CmdEnregistrer.Enabled = False
                                If Trim(TxtMax.Text) <> videsinull(BIOREt.Fields("max_lign_ex_type")) Then
                                    CmdEnregistrer.Enabled = True
                                Else
                                    CmdEnregistrer.Enabled = False
                                    If Trim(TxtCommentaire.Text) <> videsinull(BIOREt.Fields("comment_lign_ex_type")) Then
                                        CmdEnregistrer.Enabled = True
                                    Else
                                        CmdEnregistrer.Enabled = False
                                    End If
                                End If
                            End If
                        End If
                    End If

                Else
                    'si c'est une neuve
                    If Trim(TxtLibelle.Text) <> "" Then
                        CmdEnregistrer.Enabled = True
                    Else
                        CmdEnregistrer.Enabled = False
                    End If
                End If
            Else
                'si l'enregistrement est vide
                If Trim(TxtLibelle.Text) <> "" Then
                    CmdEnregistrer.Enabled = True
                Else
                    CmdEnregistrer.Enabled = False
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Puts the TLP1 buttons in browse mode: save and cancel off, new and quit on, and delete
    ''' usable only when a line is selected.
    ''' </summary>
    Private Sub ModNormal1()

        If LstExam.SelectedIndex <> -1 Then
            CmdSupprimer.Enabled = True
        Else
            CmdSupprimer.Enabled = False
        End If
        CmdSupprimer.Visible = True
        CmdAnnuler.Enabled = False
        CmdQuit.Enabled = True
        CmdEnregistrer.Enabled = False
        CmdNouveau.Enabled = True
    End Sub

    ''' <summary>
    ''' Same flow as ChargeFam for exam types: the BioEx recordset and LstExam2 share one ordered
    ''' query, and an empty result opens the new-exam-type dialog.
    ''' </summary>
    Private Sub ChargeEx(ByRef Rech As String)
        LstExam2.Items.Clear()

        BioEx = BioBd.OpenRecordset("select * from BioExamentype where libelle_ex_type like '" & MySQLConv(Rech) & "*' order by libelle_ex_type ", RecordsetTypeEnum.dbOpenDynaset, dbOptions)
        If BioEx.EOF And BioEx.BOF Then
            Neue = True
            BTnouveau_Click(btNouveau, New System.EventArgs())

        Else
            Do While Not BioEx.EOF()
                BioEx.Edit()
                LstExam2.Items.Add(videsinull(BioEx.Fields("libelle_ex_type")))
                BioEx.MoveNext()
            Loop
            BioEx.MoveFirst()
            ModNormal()

            LstExam2.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' Edit mode for TLP2, which hides delete and disables every button except cancel so the
    ''' pending edit must be saved or cancelled.
    ''' </summary>
    Private Sub ModModif()
        BtSupprimer.Enabled = False
        BtSupprimer.Visible = False
        BtAnnuler.Enabled = True
        BtQuit.Enabled = False
        BtEnregistrer.Enabled = False
        btNouveau.Enabled = False
        BtRechercher.Enabled = False
    End Sub
    ''' <summary>
    ''' Browse mode for TLP2. Delete is enabled only when LstExam2 has rows, and save stays off
    ''' until a change turns it on.
    ''' </summary>
    Private Sub ModNormal()
        If LstExam2.Items.Count <> 0 Then
            BtSupprimer.Enabled = True
        Else
            BtSupprimer.Enabled = False
        End If
        BtSupprimer.Visible = True
        BtAnnuler.Enabled = False
        BtQuit.Enabled = True
        BtEnregistrer.Enabled = False
        btNouveau.Enabled = True
        BtRechercher.Enabled = True
    End Sub

    ''' <summary>
    ''' Edit mode for TLP1, the counterpart of ModModif, used while a new line is being typed.
    ''' </summary>
    Private Sub ModModif1()

        CmdSupprimer.Enabled = False
        CmdSupprimer.Visible = False
        CmdAnnuler.Enabled = True
        CmdQuit.Enabled = False
        CmdEnregistrer.Enabled = False
        CmdNouveau.Enabled = False
    End Sub

    ''' <summary>
    ''' Loads the line at list position id into the TLP1 fields and combos. The value -1, which
    ''' comes from a cleared selection, and an empty recordset both leave the fields untouched.
    ''' </summary>
    Private Sub AfficheExam(ByRef id As Integer)
        Dim i As Short

        If id <> -1 Then
            If BIOREt.EOF And BIOREt.BOF() Then
                Exit Sub
            End If
            ' Rewinding first makes Move(id) an absolute jump: list index 3 lands on the fourth
            ' record of BIOREt, which must be in the same order as LstExam.
            BIOREt.MoveFirst()
            BIOREt.Move(id)
            BIOREt.Edit()
            TxtLibelle.Text = videsinull(BIOREt.Fields("libelle_lign_ex_type"))
            TxtUnite.Text = videsinull(BIOREt.Fields("unite_lign_ex_type"))
            TxtMin.Text = videsinull(BIOREt.Fields("min_lign_ex_type"))
            TxtMax.Text = videsinull(BIOREt.Fields("max_lign_ex_type"))
            TxtCommentaire.Text = videsinull(BIOREt.Fields("comment_lign_ex_type"))

            ' Only a value that parses as a date is shown after the prefix; otherwise the label
            ' reads just "Examen".
            If IsDate(videsinull(BIOREt.Fields("creation_lign_ex_type"))) Then
                LblDateCreation.Text = "Examen créé le : " & videsinull(BIOREt.Fields("creation_lign_ex_type"))
            Else
                LblDateCreation.Text = "Examen"
            End If
            ' A DBNull id_fam skips this block, so the combo keeps whatever the previous record
            ' selected.
            If Not IsDBNull(BIOREt.Fields("id_fam").Value) Then
                CmbFamille.Text = ""
                ' Selects each entry in turn and stops on the one whose value equals id_fam. With
                ' id 7 and entry values 0, 3 and 7, indexes 0 and 1 fail and are reset to -1, and
                ' index 2 matches and stays. An id of 0, or one with no match, ends with no
                ' selection.
                For i = 0 To CmbFamille.Items.Count - 1
                    If BIOREt.Fields("id_fam").Value = 0 Then
                        CmbFamille.SelectedIndex = -1
                    Else
                        Me.CmbFamille.SelectedIndex = i
                        If CType(Me.CmbFamille.SelectedItem, Declaration.ValueDescriptionPair).Value = Val(BIOREt.Fields("id_fam").Value) Then
                            Exit For
                        Else
                            CmbFamille.SelectedIndex = -1
                        End If
                    End If
                Next

            Else

            End If


            ' Same search for the exam-type combo, driven by id_ex.
            If Not IsDBNull(BIOREt.Fields("id_ex").Value) Then
                CmbExType.Text = ""
                For i = 0 To CmbExType.Items.Count - 1
                    If BIOREt.Fields("id_ex").Value = 0 Then
                        CmbExType.SelectedIndex = -1
                    Else
                        Me.CmbExType.SelectedIndex = i
                        If CType(Me.CmbExType.SelectedItem, Declaration.ValueDescriptionPair).Value = BIOREt.Fields("id_ex").Value Then
                            Exit For
                        Else
                            CmbExType.SelectedIndex = -1
                        End If
                    End If
                Next

            Else

            End If
        End If
    End Sub

    ''' <summary>
    ''' Clears the TLP1 fields. Each assignment fires its TextChanged handler and so CaChange,
    ''' unless Sup1 is set.
    ''' </summary>
    Private Sub Nettoyer()

        TxtLibelle.Text = ""
        TxtUnite.Text = ""
        TxtMin.Text = ""
        TxtMax.Text = ""
        TxtCommentaire.Text = ""
        LblDateCreation.Text = ""
    End Sub

    ''' <summary>
    ''' Refills the TLP1 combos after families or exam types may have changed in TLP2, then
    ''' redisplays the selected line so its combos are matched against the new entries.
    ''' </summary>
    Private Sub reloadlist()
        Call ChargeListe()

        If LstExam.Items.Count <> 0 Then
            lstExam_SelectedIndexChanged(LstExam, New System.EventArgs())
        End If
        first1 = False
    End Sub

    ''' <summary>
    ''' Cancels a TLP2 edit by clearing the search box and reloading the whole list for the current
    ''' mode. If there is no label and no TLP1 line, it returns to TLP1 through BtQuit_Click
    ''' instead.
    ''' </summary>
    Private Sub BtAnnuler_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        If TxtLibelle.Text = "" And LstExam.Items.Count = 0 Then
            Call BtQuit_Click(BtQuit, New System.EventArgs())
        Else
            Dim xt As String

            TxtRechercher2.Text = ""
            ModNormal()
            xt = "*"
            If TLP2.Tag = "examen" Then
                Call ChargeEx(xt)
            Else
                Call ChargeFam(xt)
            End If
            TxtLibelle.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Saves the TLP2 label as a new exam type or family when Neue is set, and otherwise renames
    ''' the record at LstExam2's selected index.
    ''' </summary>
    Private Sub BtEnregistrer_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dim a As Integer
        Dim xt As String
        If TLP2.Tag = "examen" Then
            ' A blank label or a lone "*" is refused with a message.
            If Trim(TxtLibelle.Text) = "" Or Trim(TxtLibelle.Text) = "*" Then
                MsgBox("Veulliez entrer un Libellé pour cette examen", MsgBoxStyle.OkCancel, "Attention")
            Else

                If Neue = True Then
                    BioEx.AddNew()
                    BioEx.Fields("libelle_ex_type").Value = Trim(TxtLibelle.Text)
                    BioEx.Fields("creation_ex_type").Value = Today
                    BioEx.Update()
                Else
                    ' The selected index is also the record position, because ChargeEx filled
                    ' LstExam2 from BioEx in the same order.
                    a = LstExam2.SelectedIndex
                    If a <> -1 Then
                        BioEx.MoveFirst
                        BioEx.Move(a)
                        BioEx.Edit
                        BioEx.Fields("libelle_ex_type").Value = Trim(TxtLibelle.Text)
                        BioEx.Update()
                    Else
                        MsgBox("Probleme : neue = false et lstexam.listindex = -1")
                    End If
                End If
            End If
            ' This reset and the full reload also run after a refused label.
            Neue = False
            xt = "*"
            Call ChargeEx(xt)

            ModNormal()
        Else
            If Trim(TxtLibelle.Text) = "" Or Trim(TxtLibelle.Text) = "*" Then
                MsgBox("Veulliez entrer un Libellé pour cette famille", MsgBoxStyle.OkCancel, "Attention")
            Else

                If Neue = True Then
                    BioFam.AddNew()
                    BioFam.Fields("libelle_fam").Value = Trim(TxtLibelle.Text)
                    BioFam.Fields("creation_fam").Value = Today
                    BioFam.Update()
                Else
                    a = LstExam2.SelectedIndex
                    If a <> -1 Then
                        BioFam.MoveFirst
                        BioFam.Move(a)
                        BioFam.Edit
                        BioFam.Fields("libelle_fam").Value = Trim(TxtLibelle.Text)
                        BioFam.Update()
                    Else
                        MsgBox("Probleme : neue = false et LstExam2.listindex = -1")
                    End If
                End If
            End If
            Neue = False

            xt = "*"
            Call ChargeFam(xt)
            ModNormal()
        End If

    End Sub

    ''' <summary>
    ''' Asks for a label through the FormMSG_C dialog and, when one is returned in
    ''' v_type_MSG_C.MSG_C_name, adds an exam type or family dated today and reloads the whole list.
    ''' ChargeEx and ChargeFam call this when their query is empty, so an empty table opens the
    ''' prompt at once, and a label entered there makes the reload find a row.
    ''' </summary>
    Private Sub BTnouveau_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btNouveau.Click
        Dim xt As String
        If TLP2.Tag = "examen" Then
            FormMSG_C.Show()
            FormMSG_C.Hide()
            FormMSG_C.Text = Me.Text
            FormMSG_C.Label1.Text = "Saisir un libellé pour le nouvel examen."
            FormMSG_C.Text1.Text = ""
            FormMSG_C.SSCheck1.Visible = False
            FormMSG_C.ShowDialog()
            ' A blank answer adds nothing and leaves the list as it was.
            If Trim(v_type_MSG_C.MSG_C_name) <> "" Then
                BioEx.AddNew()
                BioEx.Fields("libelle_ex_type").Value = Trim(v_type_MSG_C.MSG_C_name)
                BioEx.Fields("creation_ex_type").Value = Today
                BioEx.Update()
                xt = "*"
                Call ChargeEx(xt)
                ModNormal()
            End If
        Else
            FormMSG_C.Show()
            FormMSG_C.Hide()
            FormMSG_C.Text = Me.Text
            FormMSG_C.Label1.Text = "Saisir un libellé pour la nouvelle famille."
            FormMSG_C.Text1.Text = ""
            FormMSG_C.SSCheck1.Visible = False
            FormMSG_C.ShowDialog()
            If Trim(v_type_MSG_C.MSG_C_name) <> "" Then
                BioFam.AddNew()
                BioFam.Fields("libelle_fam").Value = Trim(v_type_MSG_C.MSG_C_name)
                BioFam.Fields("creation_fam").Value = Today
                BioFam.Update()
                xt = "*"
                Call ChargeFam(xt)
                ModNormal()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Deletes the selected exam type or family after confirmation. It first sets the id_ex or
    ''' id_fam of every exam line that refers to it to 0, the value used for no link, so no line
    ''' keeps the id of a deleted record.
    ''' </summary>
    Private Sub btsupprimer_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles BtSupprimer.Click
        ' Demander confirmation
        ' Delete , update
        Dim a As Integer, Rep As Object
        Dim xt As String
        If TLP2.Tag = "examen" Then
            If LstExam2.Items.Count = 0 Then
                MsgBox("Probleme : Il n'y a rien a supprimer")
                Exit Sub
            Else
                a = LstExam2.SelectedIndex
                BioEx.MoveFirst()
                BioEx.Move(a)
                ' Collects the lines that point at this exam type. The query is built from the
                ' record reached by MoveFirst/Move with LstExam2's index.
                BioLigne = BioBd.OpenRecordset("select * from BioLigneExamenType where BioLigneExamenType.id_ex =" & BioEx.Fields("id_ex_type").Value & ";", RecordsetTypeEnum.dbOpenDynaset, dbOptions)

                Rep = MsgBox("Voullez-vous supprimer l'examen type : " & BioEx.Fields("libelle_ex_type").Value, MsgBoxStyle.YesNo, "Attention")
                If Rep = MsgBoxResult.Yes Then

                    ' The lines are detached before BioEx.Delete, while the exam type's id is
                    ' still known.
                    If Not BioLigne.EOF() And Not BioLigne.BOF() Then
                        Do While Not BioLigne.EOF()
                            BioLigne.Edit()
                            BioLigne.Fields("id_ex").Value = 0
                            BioLigne.Update()
                            BioLigne.MoveNext()
                        Loop
                    End If
                    BioEx.Delete()
                    xt = "*"
                    Call ChargeEx(xt)
                End If
            End If
        Else
            If LstExam2.Items.Count = 0 Then
                MsgBox("Probleme : Il n'y a rien a supprimer")
                Exit Sub
            Else
                a = LstExam2.SelectedIndex
                BioFam.MoveFirst()
                BioFam.Move(a)
                BioLigne = BioBd.OpenRecordset("select * from BioLigneExamenType where BioLigneExamenType.id_fam =" & BioFam.Fields("id_fam").Value & ";", RecordsetTypeEnum.dbOpenDynaset, dbOptions)

                Rep = MsgBox("Voullez-vous supprimer la famille :" & BioFam.Fields("libelle_fam").Value, MsgBoxStyle.YesNo, "Attention")
                If Rep = MsgBoxResult.Yes Then

                    If Not BioLigne.EOF() And Not BioLigne.BOF() Then
                        Do While Not BioLigne.EOF()
                            BioLigne.Edit()
                            BioLigne.Fields("id_fam").Value = 0
                            BioLigne.Update()
                            BioLigne.MoveNext()
                        Loop
                    End If
                    BioFam.Delete()
                    xt = "*"
                    Call ChargeFam(xt)
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' After the change check, the save button is turned on anyway, so any change of exam type can
    ''' be saved.
    ''' </summary>
    Private Sub CmbExType_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmbExType.SelectedIndexChanged
        If Not Sup1 Then
            Call CaChange()
        End If
        CmdEnregistrer.Enabled = True
    End Sub


    ''' <summary>
    ''' Any family change makes the line savable. AfficheExam's own selections also fire this, which
    ''' is why lstExam_SelectedIndexChanged calls ModNormal1 after it.
    ''' </summary>
    Private Sub CmbFamille_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmbFamille.SelectedIndexChanged
        CmdEnregistrer.Enabled = True
    End Sub

    ''' <summary>
    ''' Drops the new or changed line and redisplays the current selection. With no label typed and
    ''' an empty list, there is nothing to return to, so the form quits.
    ''' </summary>
    Private Sub CmdAnnuler_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdAnnuler.Click
        If TxtLibelle.Text = "" And LstExam.Items.Count = 0 Then
            Call CmdQuit_Click(CmdQuit, New System.EventArgs())
        Else
            Call ModNormal1()
            Call Nettoyer()
            Novel1 = False
            lstExam_SelectedIndexChanged(LstExam, New System.EventArgs())
        End If
    End Sub

    ''' <summary>
    ''' Writes the TLP1 fields to BioLigneExamenType, adding a record in new-line mode and otherwise
    ''' updating the record BIOREt was positioned on by AfficheExam.
    ''' </summary>
    Private Sub CmdEnregistrer_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdEnregistrer.Click
        Dim ID_fam As Integer, IDEx_type As Integer
        ' No selection gives id 0, as does the leading entry, so a line with no family and one set
        ' to the entry with value 0 are stored alike.
        If CmbFamille.SelectedIndex >= 0 Then
            ID_fam = CInt(CType(CmbFamille.SelectedItem, Declaration.ValueDescriptionPair).Value)
        Else
            ID_fam = 0
        End If
        If CmbExType.SelectedIndex >= 0 Then
            IDEx_type = CInt(CType(CmbExType.SelectedItem, Declaration.ValueDescriptionPair).Value)
        Else
            IDEx_type = 0
        End If

        If Trim(TxtLibelle.Text) <> "" Then
            ' The label is required. Text fields pass through NulleDonneVide, and the creation
            ' date is set only on insert.
            If Novel1 Then
                BIOREt.AddNew()
                BIOREt.Fields("libelle_lign_ex_type").Value = NulleDonneVide(Trim(TxtLibelle.Text))
                BIOREt.Fields("unite_lign_ex_type").Value = NulleDonneVide(Trim(TxtUnite.Text))
                BIOREt.Fields("min_lign_ex_type").Value = NulleDonneVide(Trim(TxtMin.Text))
                BIOREt.Fields("max_lign_ex_type").Value = NulleDonneVide(Trim(TxtMax.Text))
                BIOREt.Fields("comment_lign_ex_type").Value = NulleDonneVide(Trim(TxtCommentaire.Text))
                BIOREt.Fields("creation_lign_ex_type").Value = Today
                BIOREt.Fields("id_fam").Value = ID_fam
                BIOREt.Fields("id_ex").Value = IDEx_type
                BIOREt.Update()
                LstExam.Items.Add("bioret!libelle_lign_ex_type")
                DejaChanger1 = False
            Else
                ' Updates the record BIOREt currently points at. This must be the line shown, so
                ' no list navigation may happen between display and save.
                BIOREt.Edit()
                BIOREt.Fields("libelle_lign_ex_type").Value = NulleDonneVide(Trim(TxtLibelle.Text))
                BIOREt.Fields("unite_lign_ex_type").Value = NulleDonneVide(Trim(TxtUnite.Text))
                BIOREt.Fields("min_lign_ex_type").Value = NulleDonneVide(Trim(TxtMin.Text))
                BIOREt.Fields("max_lign_ex_type").Value = NulleDonneVide(Trim(TxtMax.Text))
                BIOREt.Fields("comment_lign_ex_type").Value = NulleDonneVide(Trim(TxtCommentaire.Text))
                BIOREt.Fields("id_fam").Value = ID_fam
                BIOREt.Fields("id_ex").Value = IDEx_type
                BIOREt.Update()

                ChargeExam()
                DejaChanger1 = False
            End If
        Else
            MsgBox("Veuillez donner un nom à l'examen.", MsgBoxStyle.Exclamation, "Attention")
            Exit Sub
        End If
        ' After an insert, ChargeExam refills the list from the table and selects the first line,
        ' then new-line mode ends.
        If Novel1 Then
            ChargeExam()
            Novel1 = False
        End If
        ModNormal1()
    End Sub

    ''' <summary>
    ''' Starts a new TLP1 line: edit-mode buttons, empty fields, today's date and Novel1 set.
    ''' </summary>
    Private Sub CmdNouveau_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdNouveau.Click
        Call ModModif1()
        Call Nettoyer()
        LblDateCreation.Text = "Examen créé le : " & Today
        Novel1 = True
        TxtLibelle.Focus()
        ' Index 0 is the entry with value 0 when the table has rows. Selecting it fires the combo
        ' handlers, which enable save again after ModModif1; an empty label is still refused at
        ' save time.
        If CmbFamille.Items.Count > 0 Then
            CmbFamille.SelectedIndex = 0
        End If

        If CmbExType.Items.Count > 0 Then
            CmbExType.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' Re-enables Bio_Form, refills its family and exam-type combos with plain trimmed labels in
    ''' alphabetical order, then closes this form.
    ''' </summary>
    Private Sub CmdQuit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdQuit.Click
        Bio_Form.Enabled = True
        ' Snapshot recordsets are enough here because the rows are only read to fill the combos.
        BioRs = BioBd.OpenRecordset("select libelle_fam, id_fam from BioFamille order by BioFamille.libelle_fam", RecordsetTypeEnum.dbOpenSnapshot, dbOptions)
        BioMs = BioBd.OpenRecordset("select libelle_ex_type, id_ex_type from BioExamenType order by BioExamenType.libelle_ex_type", RecordsetTypeEnum.dbOpenSnapshot, dbOptions)
        Bio_Form.CmbFamille.Items.Clear()
        Do While Not BioRs.EOF()
            Bio_Form.CmbFamille.Items.Add(Trim(BioRs.Fields("libelle_fam").Value))
            BioRs.MoveNext()
        Loop

        Bio_Form.CmbExType.Items.Clear()
        Do While Not BioMs.EOF()
            Bio_Form.CmbExType.Items.Add(Trim(BioMs.Fields("libelle_ex_type").Value))
            BioMs.MoveNext()
        Loop
        Me.Close()

    End Sub

    ''' <summary>
    ''' Filters LstExam to the lines whose label starts with the search text. A blank search or "*"
    ''' reloads everything through ChargeExam.
    ''' </summary>
    Private Sub CmdRechercher_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdRechercher.Click
        Nettoyer()
        If Trim(TxtRecherche.Text) = "" Or Trim(TxtRecherche.Text) = "*" Then
            ChargeExam()
            If LstExam.SelectedIndex <> -1 Then
                LstExam.SelectedIndex = 0
            End If
            Exit Sub
        End If
        BIORERECH = BioBd.OpenRecordset("select * from BioLigneExamenType where BioLigneExamenType.libelle_lign_ex_type like '" & MySQLConv(TxtRecherche.Text) & "*' order by BioLigneExamenType.libelle_lign_ex_type", dao.RecordsetTypeEnum.dbOpenDynaset, dbOptions)
        LstExam.Items.Clear()
        Do While Not BIORERECH.EOF()
            LstExam.Items.Add(BIORERECH.Fields("libelle_lign_ex_type").Value)
            BIORERECH.MoveNext()
            ' BIOREt is repointed to the filtered recordset so that AfficheExam, save and delete
            ' use indices that match the shorter list.
            BIOREt = BIORERECH
        Loop
        If LstExam.Items.Count <> 0 Then
            LstExam.SelectedIndex = 0
        End If
        TxtRecherche.Text = ""
        TxtRecherche.Focus()
    End Sub

    Private Sub CmdSup1primer_Click()
        Dim Rep As Object
        Sup1 = True
        Nettoyer()
        If BIOREt.EOF And BIOREt.BOF() Then
            MsgBox("Vous n'avez plus d'enregistrement à Sup1primer", MsgBoxStyle.Exclamation, "Attention")
            If LstExam.Items.Count <> 0 Then
                LstExam.SelectedIndex = 0
            End If
        Else
            Rep = MsgBox("Voullez-vous Sup1primer l'examen : " & BIOREt.Fields("libelle_lign_ex_type").Value, MsgBoxStyle.YesNo, "Attention")
            If Rep = MsgBoxResult.Yes Then
                BIOREt.Delete()
                BIOREt.MoveFirst()
                ChargeExam()
                If Not BIOREt.EOF() And Not BIOREt.BOF() Then
                    LstExam.SelectedIndex = 0
                Else
                    LstExam.Items.Clear()
                    TxtRecherche.Text = ""
                End If
            Else

                If LstExam.Items.Count <> 0 Then
                    LstExam.SelectedIndex = 0
                End If

            End If
        End If
        Sup1 = False
        Call ModNormal1()
    End Sub

    ''' <summary>
    ''' Deletes the selected exam line after confirmation. It positions BIOREt at the list index,
    ''' reopens BIORE on that line's id alone and deletes through it, then ChargeExam reloads the
    ''' full table, which also clears any search filter.
    ''' </summary>
    Private Sub CmdSupprimer_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdSupprimer.Click
        Dim a As Integer
        a = LstExam.SelectedIndex
        Call BIOREt.MoveFirst()
        Call BIOREt.Move(a)
        BIORE = BioBd.OpenRecordset("select * from BioLigneExamenType where BioLigneExamenType.id_lign_ex_type =" & BIOREt.Fields("id_lign_ex_type").Value & ";", RecordsetTypeEnum.dbOpenDynaset, dbOptions)
        Response = MsgBox("Voullez-vous supprimer l'examen type : " & BIORE.Fields("libelle_lign_ex_type").Value, MsgBoxStyle.YesNo, "Attention")
        If Response = MsgBoxResult.Yes Then
            If Not (BIORE.EOF And BIORE.BOF) Then
                BIORE.Delete()
            End If
            ChargeExam()

        End If
    End Sub

    Private Sub Bio_options_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Me.Close()
    End Sub

    ''' <summary>
    ''' Sizes and colours the form, fills the combos and the line list, and shows TLP1 with TLP2
    ''' hidden.
    ''' </summary>
    Private Sub Bio_options_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        sub_DoubleBuffered()
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        ' Height minus client height is the frame size, so this gives a client area 355 pixels
        ' tall, the height its designer gives it.
        Me.Height = Me.Height - Me.ClientRectangle.Height + 355
        ' Same for width, giving a client area 1050 pixels wide: the width its layout needs for the buttons of its
        ' last row (its sized columns keep their controls' widths, the lists and fields across several columns widening
        ' the last of them, and the two shared columns get the rest).
        Me.Width = Me.Width - Me.ClientRectangle.Width + 1050
        ' enresize makes both panel resize handlers return early while the sizes are set during
        ' load.
        enresize = True
        ColorZoneSaisie(Me, "biologie", "")
        Me.BackColor = Bio_Form.BackColor
        loadsizeform(Me, "Bio_options")
        DejaChanger1 = False
        ' Set before the first selection so that lstExam_SelectedIndexChanged does not take focus
        ' during load; cleared again below.
        first1 = True
        Sup1 = False
        Call ChargeListe()
        Call ChargeExam()
        If LstExam.Items.Count <> 0 Then
            LstExam.SelectedIndex = 0
        End If

        TLP2.Visible = False
        enresize = False
        TLP1.Dock = DockStyle.Fill
        TLP1.Visible = True
        first1 = False
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        ' loadsizeform may have restored a saved size; the window only grows here when the
        ' restored client area is below 1050 x 355.
        If Me.Height < Me.Height - Me.ClientRectangle.Height + 355 Then Me.Height = Me.Height - Me.ClientRectangle.Height + 355
        If Me.Width < Me.Width - Me.ClientRectangle.Width + 1050 Then Me.Width = Me.Width - Me.ClientRectangle.Width + 1050
    End Sub

    ''' <summary>
    ''' Shows the selected line and resets the buttons to browse mode. ModNormal1 runs after
    ''' AfficheExam so that the save button, which the combo selections turned on, ends disabled.
    ''' </summary>
    Private Sub lstExam_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles LstExam.SelectedIndexChanged
        If LstExam.Items.Count <> 0 Then
            Novel1 = False
            AfficheExam(LstExam.SelectedIndex)
            Call ModNormal1()
            If Not first1 Then
                TxtLibelle.Focus()
            End If
        Else
            ' An empty list puts the form straight into new-line mode.
            CmdNouveau_Click(CmdNouveau, New System.EventArgs())
        End If
    End Sub

    ''' <summary>
    ''' Switches to TLP2 for exam types. The current size is saved under "Bio_options" and the size
    ''' stored under "Bio_optionsconf" is loaded, so each panel keeps its own window size.
    ''' </summary>
    Private Sub SSCmdconfExT_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SSCmdconfExT.Click
        ' Every TLP2 handler reads this tag to choose between BioEx and BioFam.
        TLP2.Tag = "examen"
        TLP1.Visible = False
        TLP1.Dock = DockStyle.None

        savesize(Me.Width, Me.Height, Me.Top, Me.Left, Me.WindowState, System.Drawing.ColorTranslator.ToOle(Me.BackColor), "Bio_options")
        loadsizeform(Me, "Bio_optionsconf")
        TLP2.Dock = DockStyle.Fill
        TLP2.Visible = True
        Me.Text = "Configuration des examens types"
        Dim xt As String

        first = True
        xt = "*"
        ChargeEx(xt)
        If LstExam2.Items.Count <> 0 Then
            LstExam2.SelectedIndex = 0
        End If
        TxtRechercher2.Focus()
        first = False
    End Sub

    ''' <summary>
    ''' Same switch as SSCmdconfExT_Click, with the tag "famille", so TLP2 works on BioFam.
    ''' </summary>
    Private Sub SSCmdConfFamille_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SSCmdConfFamille.Click
        TLP2.Tag = "famille"
        TLP1.Dock = DockStyle.None
        TLP1.Visible = False
        savesize(Me.Width, Me.Height, Me.Top, Me.Left, Me.WindowState, System.Drawing.ColorTranslator.ToOle(Me.BackColor), "Bio_options")
        loadsizeform(Me, "Bio_optionsconf")
        TLP2.Dock = DockStyle.Fill
        TLP2.Visible = True
        Me.Text = "Configuration des familles"
        Dim xt As String

        first = True
        xt = "*"
        ChargeFam(xt)
        If LstExam2.Items.Count <> 0 Then
            LstExam2.SelectedIndex = 0
        End If
        TxtRechercher2.Focus()
        first = False
    End Sub

    ''' <summary>
    ''' Each of the TLP1 text fields re-runs CaChange on every edit, unless Sup1 is set.
    ''' </summary>
    Private Sub TxtCommentaire_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtCommentaire.TextChanged
        If Not Sup1 Then
            Call CaChange()
        End If
    End Sub

    Private Sub TxtLibelle_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtLibelle.TextChanged
        If Not Sup1 Then
            Call CaChange()
        End If
    End Sub

    Private Sub TxtMax_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtMax.TextChanged
        If Not Sup1 Then
            Call CaChange()
        End If
    End Sub

    Private Sub TxtMin_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtMin.TextChanged
        If Not Sup1 Then
            Call CaChange()
        End If
    End Sub

    ''' <summary>
    ''' Pressing Enter in the search box runs the TLP1 search.
    ''' </summary>
    Private Sub TxtRecherche_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles TxtRecherche.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = System.Windows.Forms.Keys.Return Then
            CmdRechercher_Click(CmdRechercher, New System.EventArgs())
        End If
    End Sub

    ''' <summary>
    ''' Pressing Enter in the TLP2 search box runs BtRechercher_Click.
    ''' </summary>
    Private Sub TxtRechercher2_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs)

        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = System.Windows.Forms.Keys.Return Then
            BtRechercher_Click(BtRechercher, New System.EventArgs())
        End If

    End Sub

    Private Sub TxtUnite_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtUnite.TextChanged
        If Not Sup1 Then
            Call CaChange()
        End If
    End Sub

    ''' <summary>
    ''' Returns from TLP2 to TLP1, swapping the saved window sizes the other way round from
    ''' SSCmdconfExT_Click.
    ''' </summary>
    Private Sub BtQuit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtQuit.Click
        ' Resets the client width to 1050 before the size is saved under "Bio_optionsconf".
        Me.Width = Me.Width - Me.ClientRectangle.Width + 1050
        TLP2.Visible = False
        TLP2.Dock = DockStyle.None
        savesize(Me.Width, Me.Height, Me.Top, Me.Left, Me.WindowState, System.Drawing.ColorTranslator.ToOle(Me.BackColor), "Bio_optionsconf")
        loadsizeform(Me, "Bio_options")
        TLP1.Dock = DockStyle.Fill
        TLP1.Visible = True
        ' The TLP1 combos are rebuilt here because families and exam types may have been added,
        ' renamed or deleted in TLP2.
        reloadlist()
        Me.Text = "Configuration des examens"
    End Sub

    ''' <summary>
    ''' Runs a prefix search on exam types or families according to TLP2.Tag. A blank search or "*"
    ''' lists every record.
    ''' </summary>
    Private Sub BtRechercher_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtRechercher.Click
        Dim xt As String
        If TLP2.Tag = "examen" Then
            If Trim(TxtRechercher2.Text) = "" Or Trim(TxtRechercher2.Text) = "*" Then
                xt = "*"
                ChargeEx(xt)
            Else
                xt = Trim(TxtRechercher2.Text)
                ChargeEx(xt)
            End If
            ' With no match, ChargeEx has already opened the new-record dialog. If the list is
            ' still empty after that, the search box is cleared and the full list is reloaded. For
            ' example, "zz" with no match followed by a cancelled dialog ends by showing all exam
            ' types.
            If LstExam2.Items.Count <> 0 Then
                LstExam2.SelectedIndex = 0
            Else
                TxtRechercher2.Text = ""
                TxtLibelle2.Text = ""
                xt = "*"
                ChargeEx(xt)
            End If
        Else

            If Trim(TxtRechercher2.Text) = "" Or Trim(TxtRechercher2.Text) = "*" Then
                xt = "*"
                ChargeFam(xt)
            Else
                xt = Trim(TxtRechercher2.Text)
                ChargeFam(xt)
            End If
            If LstExam2.Items.Count <> 0 Then
                LstExam2.SelectedIndex = 0
            Else
                TxtRechercher2.Text = ""
                TxtLibelle2.Text = ""
                xt = "*"
                ChargeFam(xt)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The size is stored under "Bio_options" even when TLP2 is the visible panel at closing time.
    ''' </summary>
    Private Sub Bio_options_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        savesize(Me.Width, Me.Height, Me.Top, Me.Left, Me.WindowState, System.Drawing.ColorTranslator.ToOle(Me.BackColor), "Bio_options")
    End Sub

    ''' <summary>
    ''' Rescales the form through Gere_Resize_police only when TLP1 really changed size. Nothing is
    ''' done while the MDI parent is minimized, while TLP1 is hidden, or while enresize is set.
    ''' </summary>
    Private Sub TLP1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TLP1.Resize
        If MDIForm1.WindowState = FormWindowState.Minimized Then Exit Sub
        If TLP1.Visible = False Then Exit Sub
        If enresize = True Then Exit Sub
        ' The tag caches the "height,width" last handled, so a TLP1 resized from "300,1000" to
        ' "320,1000" is rescaled, while a resize event with the same size does nothing.
        If TLP1.Tag <> CStr(TLP1.Height) & "," & CStr(TLP1.Width) Then
            TLP1.Tag = CStr(TLP1.Height) & "," & CStr(TLP1.Width)
            TLP1.SuspendLayout()
            Gere_Resize_police(Me, False)

            TLP1.ResumeLayout()
        End If
    End Sub
    Private Sub TLP2_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TLP2.Resize
        If MDIForm1.WindowState = FormWindowState.Minimized Then Exit Sub
        If TLP2.Visible = False Then Exit Sub
        If enresize = True Then Exit Sub
        ' Same size check as TLP1: rescale only when "height,width" differs from the stored one.
        If TailleTLP2 <> CStr(TLP2.Height) & "," & CStr(TLP2.Width) Then
            TailleTLP2 = CStr(TLP2.Height) & "," & CStr(TLP2.Width)
            TLP2.SuspendLayout()

            Gere_Resize_police(Me, False)
            TLP2.ResumeLayout()
        End If
    End Sub
    ''' <summary>
    ''' DoubleBuffered is a protected property, so it is set through reflection with NonPublic
    ''' binding on the form, both panels and LstExam, which then draw through an off-screen buffer
    ''' when they are repainted.
    ''' </summary>
    Private Sub sub_DoubleBuffered()
        Dim dgvType As Type = Me.GetType()
        Dim pi As System.Reflection.PropertyInfo = dgvType.GetProperty("DoubleBuffered", System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.NonPublic)
        pi.SetValue(Me, True, Nothing)
        Dim dgvType2 As Type = TLP2.GetType
        Dim pi2 As System.Reflection.PropertyInfo = dgvType2.GetProperty("DoubleBuffered", System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.NonPublic)
        pi2.SetValue(TLP2, True, Nothing)
        Dim dgvtype1 As Type = TLP1.GetType
        Dim pi1 As System.Reflection.PropertyInfo = dgvtype1.GetProperty("DoubleBuffered", System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.NonPublic)
        pi1.SetValue(TLP1, True, Nothing)
        Dim dgvtype3 As Type = LstExam.GetType
        Dim pi3 As System.Reflection.PropertyInfo = dgvtype3.GetProperty("DoubleBuffered", System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.NonPublic)
        pi3.SetValue(LstExam, True, Nothing)


    End Sub
End Class
