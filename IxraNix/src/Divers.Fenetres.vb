' Switches the MDI child screens of MDIForm1 and keeps a history for going back. It also holds
' helpers that read settings from the INI file Filenameini, fill a list from a DAO query and
' prepare RTF text for merging. gereform1 pushes the screen being left onto lastForm, then brings
' the target forward or shows it, running its Activated handler by hand where the platform raises
' none; the name "LAST" walks back through that history. gereform shows a form without history,
' matching Application.OpenForms by Name. addfont_rtf and add_RTFmixer build parallel keyword and
' replacement arrays for merging, and every GetPrivateProfileString result is cut to the length it
' returns.
Imports System.IO
Imports RTF_Functions
Imports IxraNix.RTFmixerModule

Partial Module Divers
    ''' <summary>
    ''' History of the screen names left behind, newest on top; gereform1 does not push currentForm
    ''' when it is already in the stack, and "LAST" reads the stack back.
    ''' </summary>
    Public lastForm As New Stack
    ''' <summary>
    ''' Name of the screen gereform1 last switched to; it is Nothing or empty until the first
    ''' switch, which then records Form2 as the screen left.
    ''' </summary>
    Public currentForm As String

    ''' <summary>
    ''' After a screen's Fermer hid it: Windows activates the next screen, and the patient screen's Activated restores it;
    ''' Mono raises no Activated for it, so its handler runs once the close is over (Mono disposes a screen that its
    ''' Activated's resize closes while it is closing).
    ''' </summary>
    Public Sub activerDossierApresFermeture()
        ' BeginInvoke posts the handler to the UI message queue, so it runs only after the current
        ' close or switch has finished, not inside it; nothing is posted when another child is
        ' active.
        If MDIForm1.ActiveMdiChild Is Form2 Then MDIForm1.BeginInvoke(New EventHandler(AddressOf Form2.Form2_Activated), Form2, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' l_name picks the screen, or "LAST" to go back. A positive l_long requires a selected patient
    ''' (identgene neither empty nor "0"), otherwise the sub returns at once. param1 is used only by
    ''' Bio_Form.
    ''' </summary>
    Public Sub gereform1(ByVal l_name As String, ByVal l_long As Integer, Optional ByVal param1 As String = "")

        ' Layout stays suspended until the end, so every exit path must resume it, as the early
        ' return below does.
        MDIForm1.SuspendLayout()

        enresize = False
        If l_long > 0 Then
            If identgene = "" Or identgene = "0" Then
                MDIForm1.ResumeLayout()
                Exit Sub
            End If

            Cursor.Current = Cursors.WaitCursor
            TSB_Button_enabled(MDIForm1.ToolStrip1, "fermer", True)

        End If
        If g_form_max Then

        Else

            ' When screens are not maximised, Form2 is minimised before the target comes up,
            ' unless the target is Formcptabilisation or Formflash.
            If l_name <> "Formcptabilisation" And l_name <> "Formflash" Then
                Form2.WindowState = FormWindowState.Minimized
            End If
        End If

        Dim already As Boolean = False
        ' A screen that its Fermer hid: Mono keeps it the active child and raises no Activated when it is
        ' shown again, so its activation logic (reloading the patient) is run here.
        Dim l_cache As Boolean
        If Not already Then
            If l_name = "LAST" Then
                If lastForm.Count = 0 Then
                    l_name = "Form2"
                Else
                    ' Going back with stack [Form2, Form3] and currentForm Form4ord pops nothing,
                    ' and Form3, the top, becomes current. Calling "LAST" again from Form3 pops
                    ' it, leaving [Form2], so Form2 becomes current. An empty stack falls back to
                    ' Form2.
                    If lastForm.Contains(currentForm) Then l_name = lastForm.Pop
                    If lastForm.Count = 0 Then currentForm = "Form2" Else currentForm = lastForm.Peek
                    l_name = currentForm
                End If
            Else
                ' Leaving a screen records it, and the first switch records Form2; a current name
                ' already anywhere in the stack is not pushed again.
                If currentForm Is Nothing Or currentForm = "" Then
                    lastForm.Push("Form2")
                Else
                    If lastForm.Contains(currentForm) Then
                    Else
                        lastForm.Push(currentForm)
                    End If

                End If
            End If
            ' Each branch sets currentForm. A loaded screen (chargee) is brought to the front and
            ' its Activated handler is called directly; otherwise it is shown. A name that matches
            ' no branch leaves currentForm unchanged.
            Select Case l_name
                Case "Form2" 'formDossier
                    currentForm = "Form2"
                    If Form2.chargee Then
                        Form2.BringToFront()
                        ' When windows are not maximised, an already loaded form runs its
                        ' activation logic directly. Maximised, Windows raises Activated as a screen comes to the
                        ' front; Mono's BringToFront raises none, so the screens below run theirs directly too, and
                        ' this one once the switch is over (the Focus below raises its LostFocus, which greys its buttons).
                        If Not g_form_max Then Form2.Form2_Activated(Form2, New System.EventArgs) Else activerDossierApresFermeture()

                    Else
                        Form2.Show()

                    End If
                    Form2.Focus()
                Case "Form3" 'formSF
                    currentForm = "Form3"

                    If Form3.chargee Then
                        Form3.BringToFront()
                        Form3.Form3_Activated(Form3, New System.EventArgs)

                    Else
                        ' IsHandleCreated is read before Show. An existing handle means the screen
                        ' was shown before and then hidden, so its Activated handler is run by
                        ' hand after Show.
                        l_cache = Form3.IsHandleCreated
                        Form3.Show()
                        If l_cache Then Form3.Form3_Activated(Form3, New System.EventArgs)

                    End If
                    Form3.Focus()
                Case "Form4ord" ' ORDONNANCES
                    currentForm = "Form4ord"

                    If Form4ord.chargee Then
                        Form4ord.BringToFront()
                        Form4ord.Form4ord_Activated(Form4ord, New System.EventArgs)

                    Else
                        l_cache = Form4ord.IsHandleCreated
                        Form4ord.Show()
                        If l_cache Then Form4ord.Form4ord_Activated(Form4ord, New System.EventArgs)

                    End If
                    Form4ord.Focus()
                Case "Form5cer" 'CERTIFICATS
                    currentForm = "Form5cer"
                    If Form5cer.chargee Then
                        Form5cer.BringToFront()
                        Form5cer.Form5cer_Activated(Form5cer, New System.EventArgs)

                    Else
                        Form5cer.Show()

                    End If
                    Form5cer.Focus()

                Case "Form6cor" 'formCOURRIERS
                    currentForm = "Form6cor"
                    If Form6cor.chargee Then
                        Form6cor.BringToFront()
                        Form6cor.Form6cor_Activated(Form6cor, New System.EventArgs)

                    Else
                        l_cache = Form6cor.IsHandleCreated
                        Form6cor.Show()
                        If l_cache Then Form6cor.Form6cor_Activated(Form6cor, New System.EventArgs)

                    End If
                    Form6cor.Focus()
                Case "Form7cou" 'formCOURRIERS
                    currentForm = "Form7cou"
                    If Form7cou.chargee Then
                        Form7cou.BringToFront()
                        Form7cou.Form7cou_Activated(Form7cou, New System.EventArgs)

                    Else
                        l_cache = Form7cou.IsHandleCreated
                        Form7cou.Show()
                        If l_cache Then Form7cou.Form7cou_Activated(Form7cou, New System.EventArgs)

                    End If
                    Form7cou.Focus()
                Case "Form8cro" 'formCOURRIERS
                    currentForm = "Form8cro"
                    ' Form8cro is a second Form7cou, created on first use as an MDI child of
                    ' MDIForm1 with its own name and icon. The Name keeps it apart from Form7cou
                    ' where screens are matched by name, and it reuses Form7cou_Activated.
                    If Form8cro Is Nothing Then
                        Form8cro = New Form7cou
                        Form8cro.MdiParent = MDIForm1
                        Form8cro.Name = "Form8cro"
                        Form8cro.Icon = My.Resources.Icon_cro
                    End If
                    If Form8cro.chargee Then
                        Form8cro.BringToFront()
                        Form8cro.Form7cou_Activated(Form8cro, New System.EventArgs)

                    Else
                        l_cache = Form8cro.IsHandleCreated
                        Form8cro.Show()
                        If l_cache Then Form8cro.Form7cou_Activated(Form8cro, New System.EventArgs)

                    End If
                    Form8cro.Focus()
                Case "Formcptabilisation" 'comptabilisation
                    currentForm = "Formcptabilisation"
                    Formcptabilisation.Show()
                    Formcptabilisation.Focus()
                Case "Bio_Form" 'résultats biologiques
                    currentForm = "Bio_Form"
                    ' A non-empty param1 is handed to Bio_Form before Show; an empty one leaves
                    ' any earlier forceExamenOuverture value in place.
                    If param1.Length > 0 Then
                        Bio_Form.forceExamenOuverture = param1
                    End If

                    Bio_Form.Show()
                    Bio_Form.Focus()
                Case "Formflash" 'actu
                    currentForm = "Formflash"
                    Formflash.Show()
                    Formflash.Focus()

            End Select
        End If
        LISTPATIENT.dossier_accede()
        MDIForm1.ResumeLayout()
        Cursor.Current = Cursors.Default
    End Sub
    ''' <summary>
    ''' Shows Form2 again only when no other screen is visible. ii counts Form2 once for being
    ''' present and once more if it is visible, plus each other visible child except l_name.
    ''' Example: Form2 hidden beside only Form4ord (= l_name) gives ii = 1, so Form2 is shown; a
    ''' visible Form2 gives at least 2, so nothing changes.
    ''' </summary>
    Public Sub Check_Form2_visible(ByVal l_name As String)
        'cas particulier des historiques, ordonnances, courrier  acces maj direct dossier, si dossier deja ouvert: si form2 masque, on r'affiche
        Dim frm As Form
        Dim bool_ok As Boolean = False
        Dim ii As Integer = 0
        For Each frm In MDIForm1.MdiChildren
            If frm.Name <> l_name Then
                If frm.Name = "Form2" Then
                    bool_ok = True
                    ii = ii + 1
                End If
                If frm.Visible = True Then ii = ii + 1
            End If
        Next

        If bool_ok And ii = 1 Then
            Form2.Visible = True
            Form2.BringToFront()
            minute2(1)
            Form2.Top = 0
        End If

    End Sub
    ''' <summary>
    ''' Shows l_frm unless an open form already has the name l_name, in which case that form is
    ''' focused instead. Unlike gereform1, it records no history and calls no Activated handler; the
    ''' patient guard and the minimising of Form2 are the same.
    ''' </summary>
    Public Sub gereform(ByRef l_frm As Form, ByVal l_name As String, ByVal l_long As Integer)
        MDIForm1.SuspendLayout()

        enresize = False
        If l_long > 0 Then
            If identgene = "" Or identgene = "0" Then
                MDIForm1.ResumeLayout()
                Exit Sub
            End If

            Cursor.Current = Cursors.WaitCursor
            TSB_Button_enabled(MDIForm1.ToolStrip1, "fermer", True)

        End If
        If Not g_form_max Then
            If l_name <> "Formcptabilisation" And l_name <> "Formflash" Then
                Form2.WindowState = FormWindowState.Minimized
            End If
        End If
        Dim vfrm As Form
        Dim already As Boolean = False
        ' Application.OpenForms lists every open form, not only MDI children, and each form whose
        ' Name matches gets Focus.
        For Each vfrm In Application.OpenForms
            If vfrm.Name = l_name Then
                vfrm.Focus()
                already = True
            End If
        Next vfrm
        If Not already Then
            l_frm.Show()
            l_frm.Focus()
        End If
        LISTPATIENT.dossier_accede()
        MDIForm1.ResumeLayout()
        Cursor.Current = Cursors.Default

    End Sub
    ''' <summary>
    ''' Starts the program named by filecompta in the [comptabilisation] section of the INI file,
    ''' and returns silently when the key is missing or names no existing file.
    ''' </summary>
    Public Sub load_compta_autre()
        Dim Retval As Integer, wparam As String, vparam As String
        Dim mode As Short
        Dim param As String

        wparam = ""
        vparam = ""
        param = ""

        appnameini = "comptabilisation"

        wparam = Space(255)
        ' GetPrivateProfileString returns the number of characters copied, so Left$ keeps only the
        ' value and drops the padding spaces.
        Retval = GetPrivateProfileString(appnameini, "filecompta", "", wparam, 250, Filenameini)
        wparam = Left$(wparam, Retval)
        If wparam <> "" Then
            vparam = wparam
        End If
        If File.Exists(vparam) = False Then Exit Sub

        wparam = Space(255)
        Retval = GetPrivateProfileString(appnameini, "titrecompta", "", wparam, 250, Filenameini)
        param = Left$(wparam, Retval)

        wparam = Space(255)
        ' modecompta sets the mode passed to shellactivate: 2 or 3 as read, and 1 for anything
        ' else, including the default "1".
        Retval = GetPrivateProfileString(appnameini, "modecompta", "1", wparam, 250, Filenameini)
        wparam = Left$(wparam, Retval)
        mode = 1
        If wparam = 2 Then mode = 2
        If wparam = 3 Then mode = 3

        wparam = Space(255)
        Retval = GetPrivateProfileString(appnameini, "withparam", "no", wparam, 250, Filenameini)
        wparam = Left$(wparam, Retval)
        ' With withparam set to yes, the command becomes the program path, a space and
        ' Filenameini.
        If wparam = "yes" Then
            vparam = vparam + " " + Filenameini
        End If
        shellactivate(vparam, param, 1, mode)

    End Sub

    ''' <summary>
    ''' Merges keywords into the RTF file l_fichier, writing l_fichierAF. Returns True only when at
    ''' least one keyword was set and RTF_Fusionner returned non-zero.
    ''' </summary>
    Public Function addfont_rtf(ByVal l_fichier As String, ByVal l_fichierAF As String, ByVal l_ecran As String, ByVal l_EnteteRTF As Short, ByVal l_consultRTF As Short, ByVal l_ordoRTF As Short, ByVal l_identpatient As Integer) As Boolean
        Dim vindex As Object
        ' Parallel arrays from index 1: rtf_mc(k) is replaced by rtf_remp(k), slot 0 is unused,
        ' and index counts the filled slots. The largest case, prescription plus header, fills
        ' slots 1 to 17 of the 21.
        Dim rtf_mc(20) As String
        Dim rtf_remp(20) As String
        Dim index As Integer = 0
        Dim Buffer As String
        Dim vi As Integer
        Dim pos As Integer
        Dim vk As String

        'modif 12/03/2022
        Dim v_ecran As String = UCase(l_ecran)

        Select Case v_ecran
            Case "FORM4ORD"
                ' %texte and %texte2 get the RTF of the ordonnance and ordo2 boxes with the
                ' trailing break removed, each passed through numerotationRTF when g_num_medic is
                ' set.
                If l_ordoRTF = 1 Then
                    rtf_mc(1) = "%texte"
                    rtf_mc(2) = "%texte2"
                    rtf_remp(1) = supp_saut_finRTF(Form4ord.ordonnance.Rtf)
                    rtf_remp(2) = supp_saut_finRTF(Form4ord.ordo2.Rtf)
                    If g_num_medic Then
                        rtf_remp(1) = numerotationRTF(Form4ord.ordonnance, rtf_remp(1), False)
                        rtf_remp(2) = numerotationRTF(Form4ord.ordo2, rtf_remp(2), False)
                    End If
                    index = 2
                End If
        End Select
        If l_EnteteRTF = 1 Then
            vi = -1
            ' Header keywords follow any prescription ones. With index 2, slots 3 to 17 receive
            ' %T0 to %T14, each filled from keys Ft0 to Ft14 of section Entête, or left empty when
            ' the key is absent.
            For vindex = index + 1 To index + 15
                vi = vi + 1
                rtf_mc(vindex) = "%T" + CStr(vi)
                Buffer = Space(255)
                vk = "Ft" & vi
                pos = GetPrivateProfileString("Entête", vk, "", Buffer, 255, Filenameini)
                rtf_remp(vindex) = Left$(Buffer, pos)
            Next
            index = index + 15
        End If
        ' When no keyword was set, nothing is merged and the function returns False.
        If index Then
            index = CInt(RTF_Fusionner(l_fichier, index, rtf_mc, rtf_remp, l_fichierAF, Filenameini))
        End If
        addfont_rtf = index
    End Function
    Public Sub loadrecherchetype(ByVal l_critere As String)
        Dim mq As DAO.Recordset

        Form2.Listrecherchetype.Items.Clear()

        ' Selects rows whose identifiant equals identrecherche and whose titre begins with
        ' l_critere. Double quotes in the criterion are doubled so they stay inside the quoted
        ' literal, and * is the DAO wildcard. Example: ab"c becomes "ab""c*".
        Msg = "select * from " & vtb_recherchetype & " where identifiant=identrecherche and titre like " & Chr(34) & Replace(l_critere, Chr(34), Chr(34) & Chr(34)) & "*" & Chr(34)
        mq = mydb.OpenRecordset(Msg, DAO.RecordsetTypeEnum.dbOpenSnapshot, dbOptions)
        If mq.BOF = True And mq.EOF = True Then
        Else
            Do While Not mq.EOF
                Form2.Listrecherchetype.Items.Add(New ValueDescriptionPair(mq.Fields("Identifiant").Value, Trim(CStr(mq.Fields("Titre").Value))))
                mq.MoveNext()
            Loop
        End If
        ' btsup is disabled after every reload, since the rebuilt list has nothing selected.
        Form2.btsup.Enabled = False

        mq.Close()
    End Sub
    Public Function MSG_Mailling() As Integer
        ' Show then Hide creates the form and its controls before their texts are set; ShowDialog
        ' then opens it modally.
        FormMSG.Show()
        FormMSG.Hide()

        FormMSG.Text = FlashScreen.ChargerRessource(294, "", "", "", "", "")
        FormMSG.SSFrame1.Text = FlashScreen.ChargerRessource(295, "", "", "", "", "")
        FormMSG.Option1.Text = FlashScreen.ChargerRessource(296, "", "", "", "", "")
        FormMSG.Option1.Checked = True
        FormMSG.ToolTip1.SetToolTip(FormMSG.Option1, FlashScreen.ChargerRessource(297, "", "", "", "", ""))

        FormMSG.Option2.Text = FlashScreen.ChargerRessource(298, "", "", "", "", "")
        FormMSG.ToolTip1.SetToolTip(FormMSG.Option2, FlashScreen.ChargerRessource(299, "", "", "", "", ""))

        FormMSG.Option3.Text = FlashScreen.ChargerRessource(300, "", "", "", "", "")
        FormMSG.ToolTip1.SetToolTip(FormMSG.Option3, FlashScreen.ChargerRessource(301, "", "", "", "", ""))

        FormMSG.Option4.Visible = False

        FormMSG.ShowDialog()
        ' Returns the global vMSG as it stands when the dialog closes; this function itself does
        ' not set it.
        MSG_Mailling = vMSG
    End Function
    Public Function add_RTFmixer(ByVal l_stringRTF As String) As String
        ' Appends one keyword/replacement pair to the global arrays and returns the keyword to
        ' embed in the RTF. Example: with g_index_RTFmixer at 0, both arrays grow to index 1 and
        ' "%RTFmixer1" is returned.
        g_index_RTFmixer = g_index_RTFmixer + 1
        ReDim Preserve g_mc_RTFmixer(g_index_RTFmixer)
        ReDim Preserve g_remp_RTFmixer(g_index_RTFmixer)
        g_mc_RTFmixer(g_index_RTFmixer) = Trim("%RTFmixer" & CStr(g_index_RTFmixer))
        g_remp_RTFmixer(g_index_RTFmixer) = l_stringRTF
        add_RTFmixer = g_mc_RTFmixer(g_index_RTFmixer)
    End Function
    ''' <summary>
    ''' Deletes every row of the vtb_comboordo table after a confirmation. The message adds four
    ''' lines of advice unless vtypevidal holds the tested value.
    ''' </summary>
    Public Sub purger_prescription()
        Dim mq As DAO.Recordset
        Dim phrase As String, phrase2 As String, dinf As String, vider As Boolean, Titre As String

        'demande confirmation 
        Title = "Suppression"
        Msg = "Attention tous les médicaments de votre liste prescription vont être supprimés!"
        If vtypevidal = "mcvidal" Then
        Else
            Msg = Msg & vbLf & vbCr & "Si vous utilisez le contrôle d'interaction, vous devrez ajouter"
        End If
        If vtypevidal = "mcvidal" Then
        Else
            Msg = Msg & vbLf & vbCr & "à nouveau dans votre liste prescription les médicaments contenus"
        End If
        If vtypevidal = "mcvidal" Then
        Else
            Msg = Msg & vbLf & vbCr & "dans les ordonnances types et les TLD."
        End If
        If vtypevidal = "mcvidal" Then
        Else
            Msg = Msg & vbLf & vbCr & vbLf & vbCr & "Ou bien, décocher la vérification des libellés."

        End If
        Msg = Msg & vbLf & vbCr & vbLf & vbCr & "Voulez vous vraiment poursuivre ?"
        ' No is the default answer.
        DgDef = vbYesNo + vbDefaultButton2 + vbExclamation
        Response = MsgBox(Msg, DgDef, Title)
        If Response = vbNo Then
            Exit Sub
        End If

        Cursor.Current = Cursors.WaitCursor
        Msg = "SELECT  DISTINCTROW * from " & vtb_comboordo
        mq = mydb.OpenRecordset(Msg, DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)
        If mq.BOF = True And mq.EOF = True Then
        Else
            ' Each Delete runs in its own transaction, so rows already deleted stay deleted if a
            ' later one fails. After Delete, MoveNext moves on from the deleted record.
            While mq.EOF = False
                Teleservices.UpgradeSupport.DAODBEngine_definst.BeginTrans()
                mq.Delete()
                Teleservices.UpgradeSupport.DAODBEngine_definst.CommitTrans(0)
                mq.MoveNext()
            End While
        End If
        Cursor.Current = Cursors.Default
        mq.Close()
    End Sub

    ''' <summary>
    ''' Replaces six accented letters with RTF \'hh hexadecimal escapes; any other character,
    ''' including other accented letters, passes through unchanged. Example: "été" becomes
    ''' "\'e9t\'e9".
    ''' </summary>
    Public Function replace_acc_rtf(ByVal l_string As String) As String
        Dim i As Object
        Dim Carac As String
        Dim Newstr As String = ""
        For i = 1 To Len(l_string)
            Carac = Mid(l_string, i, 1)
            Select Case Carac
                Case "é"
                    Newstr = Newstr & "\'e9"
                Case "è"
                    Newstr = Newstr & "\'e8"
                Case "ê"
                    Newstr = Newstr & "\'ea"
                Case "ô"
                    Newstr = Newstr & "\'f4"
                Case "ï"
                    Newstr = Newstr & "\'ef"
                Case "à"
                    Newstr = Newstr & "\'e0"
                Case Else
                    Newstr = Newstr & Carac
            End Select
        Next
        replace_acc_rtf = Newstr
    End Function
    Public Function supRTF(ByVal srtf As String) As String
        Dim Buffer As String, asup As String, Retval As Integer, aremp As String, val_aremp As String

        Buffer = Space(255)
        ' RTFASUP defaults to a Symbol font table entry and RTFAREMP to empty, so with neither key
        ' set, that entry is deleted from srtf.
        Retval = GetPrivateProfileString("option", "RTFASUP", "{\f1\froman\fcharset2 Symbol;}", Buffer, 255, Filenameini)
        asup = Left$(Buffer, Retval)

        Buffer = Space(255)
        Retval = GetPrivateProfileString("option", "RTFAREMP", "", Buffer, 255, Filenameini)
        aremp = Left$(Buffer, Retval)

        ' Every occurrence of asup is replaced with aremp, left to right, ordinal (as the binary InStr
        ' was); the inserted text is not searched again. An empty asup replaces nothing.
        If asup <> "" AndAlso srtf IsNot Nothing Then srtf = srtf.Replace(asup, aremp)
        supRTF = srtf
    End Function

End Module
