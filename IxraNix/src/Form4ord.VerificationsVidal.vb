' Drug-safety checks and text helpers for the prescription form, built on the Vidal drug API. A
' CIP code is looked up through a Vidal pack service, which fills the shared fiche_cip record, and
' its description is read back. From that, the code either scans the description for
' contraindication codes and medical history, or checks that the drug's label still appears in one
' of the two prescription text boxes. Lists of 7-character codes separated by semicolons are
' collected into myarraytld and can trigger the interaction check. Medication, dosage and
' injection text is wrapped in optional RTF templates chosen in the INI file, then inserted at the
' caret. Icon lists for saved or new attached objects are loaded into two panels, and the save
' controls are enabled or disabled to match.
Imports VidalAPI.Domain
Imports VidalAPI.Services
Imports System.Net.NetworkInformation
Imports System.Security.Policy
Imports System.Windows.Forms

Imports System.ComponentModel
Imports System.Drawing
Imports System.Drawing.Printing

Partial Friend Class Form4ord
    Inherits System.Windows.Forms.Form

#Region "Variable Globale"
    ''' <summary>
    ''' Identifiers of the saved prescriptions, indexed in step with Combodateordo's items, so the
    ''' selected date gives the record to load or copy.
    ''' </summary>
    Dim arrayidentordo() As String


    ''' <summary>
    ''' Codes kept by ciptld, filled from index 1 upward; vidxtld is the count of valid entries, and
    ''' index 0 is never written.
    ''' </summary>
    Dim myarraytld() As String
    Dim vidxtld As Short

    ''' <summary>
    ''' Icons of the saved prescription shown in panel_liste; max_ico holds how many were loaded.
    ''' </summary>
    Dim liste_ico_old() As type_liste_ico
    Dim max_ico As Short
    'Variable utiliser pour la gestipon des objets ( gestion des icones)
    Dim liste_ico_new() As type_liste_ico
    ''' <summary>
    ''' Counts returned when the new icons are loaded and shown: the total loaded and the two
    ''' display counts reported by show_liste_icon.
    ''' </summary>
    Dim max_ico_new As Short
    Dim v_nbs_icone_new As Short
    Dim nbs_ico_vue_new As Short

    ''' <summary>
    ''' RTF templates: entry 0 wraps a drug line, entry 1 a dosage line, and entry 2 is the fallback
    ''' for both.
    ''' </summary>
    Dim formatTab() As tabformat

#End Region

#Region "Fonctions"

#Region "Vidal Control interaction vidal cdrom"

    ''' <summary>
    ''' Returns True when any drug in myarrayinter hits a profile contraindication code or a history
    ''' entry; otherwise it keeps the default False. Each INI switch defaults to 1, so both checks
    ''' run unless they are turned off.
    ''' </summary>
    Public Function ctlcontreindic() As Boolean
        'Vérification des contre indications

        Dim vligne As String = ""
        Dim vcode As String = ""
        Dim vlabo As String = ""
        Dim vprescrip As String = ""
        Dim vnewpres As String = ""
        Dim vtypvidalcd As String = ""
        Dim vantec As String = ""

        Dim idxcip As Short
        Dim idxcip2 As Integer
        Dim idx2 As Integer
        Dim i As Integer
        Dim vline As String = ""
        Dim vcodecr As Boolean
        Dim vidcip As String = ""
        Dim vantecbd As String = ""

        '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
        '** Contrindication **
        '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++

        ' Vérification Possibilité de contrindi
        'Charger les antécédants
        If GetPrivateProfileInt("vidal", "profilcid", 1, structures_publiques_generales.Filenameini) = 1 Then nv_load_struct_codes_contreindic()
        ' The history is loaded once as a single string, so each prescription line can be matched
        ' with InStr.
        If GetPrivateProfileInt("vidal", "antecid", 1, structures_publiques_generales.Filenameini) = 1 Then vantecbd = nv_load_string_antecedent()
        ' myarrayinter is read from column 0 for entries 1 to vidxinter; with a count of 0 the
        ' loop does not run.
        For idxcip = 1 To vidxinter
            vligne = idxcip
            vidcip = myarrayinter(0, idxcip - 1)
            If IsNumeric(vidcip) Then
                ' The pack is loaded into fiche_cip and released before its description is read,
                ' so only fiche_cip is used after this point.
                Dim packs As newvidalModule1_declaration.Pack = newvidalModule1_declaration.PackService_searchByCip(newvidalModule1_declaration.VIDALAPI, CStr(vidcip))
                If packs.internal Then
                    Dim idPack As Long = newvidalModule1_declaration.Pack_getId(packs)
                    nv_load_structure_cip(packs)
                    newvidalModule1_declaration.Pack_release(packs)
                    vlabo = fiche_cip.description
                End If
            End If

            ' A lookup that found no answer skips the line parsing for this drug.
            If vlabo = "Pas de réponse" Then GoTo saut
            vline = ""
            ' Sélection de la prescription
            For idx2 = 1 To Len(Trim(vlabo))
                ' The description is split on line feeds, and only text closed by a line feed is
                ' parsed. For a 25-character line, characters 9 to 15 give the code, 17 to 23 the
                ' prescription (length 25 minus 18), and character 25 the type.
                If (Mid(vlabo, idx2, 1) <> Chr(10)) Then
                    vline = vline & Mid(vlabo, idx2, 1)
                Else
                    vcode = Mid(vline, 9, 7)
                    vprescrip = Mid(vline, 17, Len(Trim(vline)) - 18)
                    vtypvidalcd = Strings.Right(vline, 1)
                    vligne = Strings.Left(vline, 7)
                    'Charger les codes pour le profil contrindic
                    If GetPrivateProfileInt("vidal", "profilcid", 1, structures_publiques_generales.Filenameini) = 1 Then
                        ' g_id_array_codes is the last valid index of array_codes_contreindic, and
                        ' -1 means the list is empty. A match sets the result but does not stop
                        ' the scan.
                        If S_General.g_id_array_codes <> -1 Then
                            For i = 0 To S_General.g_id_array_codes
                                If (array_codes_contreindic(i).Code = vcode) Then
                                    ctlcontreindic = True
                                End If
                            Next
                        End If
                    End If

                    ' Charger les antécédants
                    If GetPrivateProfileInt("vidal", "antecid", 1, structures_publiques_generales.Filenameini) = 1 Then
                        ' The history string is searched for the upper-cased prescription text, so
                        ' the stored history is expected in upper case.
                        If (InStr(vantecbd, UCase(vprescrip))) Then ctlcontreindic = True
                    End If

                    ' The buffers are cleared so the next line starts empty.
                    vline = ""
                    vcode = ""
                    vprescrip = ""
                    vtypvidalcd = ""
                End If
            Next
saut:
        Next
    End Function
    ''' <summary>
    ''' Returns True if the label appears in either prescription box; otherwise it shows a critical
    ''' message and returns False. The match is a plain substring search and is case-sensitive.
    ''' </summary>
    Public Function ctllib(ByRef l_presc As String) As Boolean
        ctllib = True
        If InStr(Me.ordonnance.Text, l_presc) = 0 And InStr(Me.ordo2.Text, l_presc) = 0 Then

            g_MSG_titre = FlashScreen.ChargerRessource(103) 'Vidal : Interaction médicamenteuse
            g_MSG1 = FlashScreen.ChargerRessource(180, l_presc) 'Le médicament "####" n'existe pas dans l'ordonnance
            g_MSG1 = g_MSG1 & vbLf & vbCr & FlashScreen.ChargerRessource(327) 'Voulez vous annuler cette prescrition ?
            MsgBox(g_MSG1, MsgBoxStyle.Critical, g_MSG_titre)
            ctllib = False
        End If
    End Function

    ''' <summary>
    ''' Loads and shows the icons attached to the prescription selected in Combodateordo. It does
    ''' nothing when no date is selected or when Label1 shows resource 191.
    ''' </summary>
    Public Sub load_liste_icone()
        Dim l_read_ini As type_var_load
        l_read_ini.file_doc = ""
        l_read_ini.file_exe = ""
        Dim l_show As type_var_show

        l_show = New type_var_show

        If Me.Combodateordo.SelectedIndex < 0 Then Exit Sub
        If Me.Label1.Text = FlashScreen.ChargerRessource(191) Then 'Header
            Exit Sub
        End If

        ' The selected item's index is mapped through arrayidentordo to the prescription
        ' identifier used to fetch its icons.
        OBJET.load_liste_icones(liste_ico_old, Val(arrayidentordo(Combodateordo.SelectedIndex)), l_read_ini, Me.Name)
        ' When the loader asks for auto-open, the document is opened with its program, with the
        ' form handle passed as owner.
        If l_read_ini.autoload Then
            executefichier(l_read_ini.file_exe, l_read_ini.file_doc, Val(Me.Handle))
        End If
        show_liste_icon(0, l_read_ini.nbr_ico, l_show, panel_liste, Nothing, liste_ico_old)
        max_ico = l_read_ini.nbr_ico
    End Sub

    ''' <summary>
    ''' Shows the icons of objects added to the new prescription, then sets the form's clean or
    ''' dirty state from those icons and the text boxes.
    ''' </summary>
    Public Sub load_liste_icone_new()
        ' Charge les icones

        Dim l_read_ini As type_var_load
        l_read_ini = New type_var_load
        Dim l_show As type_var_show
        l_show = New type_var_show
        Cursor.Current = Cursors.WaitCursor
        OBJET.load_live_icones(liste_ico_new, arraynewobjetordo, varnewobjetordo, l_read_ini)
        show_liste_icon(0, l_read_ini.nbr_ico, l_show, panel_new_liste, Nothing, liste_ico_new)
        max_ico_new = l_read_ini.nbr_ico
        nbs_ico_vue_new = l_show.ico_affiche
        v_nbs_icone_new = l_show.ico_afficha

        ' The form counts as empty when there are no new icons, ordo2 is blank, and ordonnance is
        ' blank or holds only the age/weight header in l_agepoids. In that case saving is disabled
        ' everywhere and l_saveordo is cleared.
        If max_ico_new = 0 And Trim(ordo2.Text) = "" And (Trim(ordonnance.Text) = "" Or Trim(ordonnance.Text) = Trim(l_agepoids)) Then
            Me.Tag = ""
            Me.BTenregistrer.Enabled = False
            Me.Btannuler.Enabled = False
            MDIForm1._menufichier_2.Enabled = False
            TSB_Button_enabled(MDIForm1.ToolStrip1, "enregistrer", False)
            l_saveordo = False
        Else
            ' Tag = 1 on this form and on Form2 marks unsaved content, and the save and cancel
            ' commands in the form, menu and toolbar are turned on together.
            Form2.Tag = 1
            Me.Tag = 1
            Me.BTenregistrer.Enabled = True
            Me.Btannuler.Enabled = True
            Call TSB_Button_enabled(MDIForm1.ToolStrip1, "enregistrer", True)
            MDIForm1._menufichier_2.Enabled = True
            l_saveordo = True
        End If
        ' The resize handler is called directly so the panel border follows its height even when
        ' the size has not changed.
        panel_new_liste.Tag = 0
        panel_new_liste_Resize("", System.EventArgs.Empty)

        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' The panel gets a single border only when it is taller than 20 pixels, so a collapsed, empty
    ''' panel shows no outline. Resizes while minimized are ignored.
    ''' </summary>
    Private Sub panel_new_liste_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles panel_new_liste.Resize
        If Me.WindowState = FormWindowState.Minimized Then
            Exit Sub
        End If

        If WindowState = FormWindowState.Minimized Then Exit Sub
        If panel_new_liste.Height > 20 Then
            panel_new_liste.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Else
            panel_new_liste.BorderStyle = System.Windows.Forms.BorderStyle.None
        End If
    End Sub

    ''' <summary>
    ''' Recreates every object attached to the selected prescription for the current patient by
    ''' calling OBJET.createobjet for each matching row, with the form handle. It exits early if
    ''' nothing is selected or no rows match.
    ''' </summary>
    Public Sub copieobjet()
        ' Cree un objet pour copier l'ordonnance dans les collections
        Dim l_lastident As Integer
        Dim l_RstObjet As DAO.Recordset

        If Me.Combodateordo.SelectedIndex < 0 Then Exit Sub
        Cursor.Current = Cursors.WaitCursor

        ' The query filters on patient identgene, on the selected prescription's identifier and on
        ' attachobjet = "ordonnance".
        Msg = "select * from objet where identpatient = " & identgene & "  and identattach= " & CLng(Val(arrayidentordo(Combodateordo.SelectedIndex))) & " and attachobjet=""ordonnance"""
        l_RstObjet = mydb.OpenRecordset(Msg, DAO.RecordsetTypeEnum.dbOpenDynaset, Declaration.dbOptions)
        ' BOF and EOF both true means the query returned no rows.
        If l_RstObjet.BOF And l_RstObjet.EOF Then
            Cursor.Current = Cursors.Default
            Exit Sub
        End If

        While Not l_RstObjet.EOF
            ' l_lastident starts at 0, so the type lookup runs for the first row. It is skipped
            ' only when the previous row's identobjet was -1.
            If l_lastident <> -1 Then
                ' Double quotes in the type name are doubled so the value stays a single quoted
                ' SQL string.
                Msg = "select * from typeobjet where typeobjet.typeobjet=  """ & Replace(Trim(l_RstObjet.Fields("typeobjet").Value), """", """""") & """"
                Dim rst As DAO.Recordset
                Dim l_num As Integer 'numid
                'Lecture Table
                rst = mydb.OpenRecordset(Msg, DAO.RecordsetTypeEnum.dbOpenDynaset, Declaration.dbOptions)
                ' Types managed by "numero" have a value taken from minute2(1).
                If rst.Fields("modegestion").Value = "numero" Then
                    l_num = Function_Renamed.minute2(1)
                End If
                rst.Close()
            End If
            ' The identifier is saved before createobjet so the next pass can test the previous
            ' row's value.
            l_lastident = l_RstObjet.Fields("identobjet").Value
            OBJET.createobjet(l_lastident, Me.Handle.ToInt32, "ordonnance")
            l_RstObjet.MoveNext()
        End While
        l_RstObjet.Close()
        Cursor.Current = Cursors.Default
    End Sub
    ''' <summary>
    ''' Inserts a drug line at the caret. It adds a prefix, optionally wraps the text in an RTF
    ''' template, and passes a position code to add_richtextbox. A single space as l_medic gets no
    ''' prefix.
    ''' </summary>
    Public Sub get_RTF_medic(ByRef l_control_RTF As RichTextBox, ByRef l_medic As String, ByVal numeroter As Boolean)
        ' 1 - on Garniture 2 - > 0 debut ; 1 - < 0 debut ; 3 - < 0 fin ; 4 > 0 fin
        Dim l_line As Short

        Dim vsepa As String = ""
        ' Prefix rules: with numbering on, numbered lines get Chr(g_asc_num) followed by Vsepaposo
        ' and others get nothing; with numbering off, every line gets Vsepaposo.
        If l_medic <> " " Then
            If g_num_medic Then
                If numeroter Then
                    vsepa = Chr(g_asc_num) & Vsepaposo
                Else
                    vsepa = ""
                End If
            Else
                vsepa = Vsepaposo
            End If
        End If

        ' SelectionStart is 0-based and Mid is 1-based, so Mid(text, SelectionStart, 1) is the
        ' character just before the caret. For "ab" followed by a line feed, with the caret at 3,
        ' that character is the line feed and the code is 1. The code is 0 when the caret is at
        ' the start or all text is selected, and 2 otherwise.
        If Len(l_control_RTF.Text) = l_control_RTF.SelectionLength Or l_control_RTF.SelectionStart = 0 Then
            l_line = 0
        Else
            'Quand curseur est placé à la fin d'une ligne
            If Asc(Mid(l_control_RTF.Text, l_control_RTF.SelectionStart, 1)) = 10 Then
                l_line = 1
            Else
                l_line = 2
            End If
        End If
        vsepa = vsepa & l_medic
        ' The PRESCRIPTION template in formatTab(0) takes priority. Without it, formatTab(2) is
        ' used with ORDONNANCE, and with neither switch set the text stays plain.
        If (GetPrivateProfileInt("ordonnance", "formatRTF0", 0, structures_publiques_generales.Filenameini) <> 0) Then
            vsepa = replaceword(formatTab(0).rtftext, vsepa, "PRESCRIPTION")
        Else
            If (GetPrivateProfileInt("ordonnance", "formatRTF2", 0, structures_publiques_generales.Filenameini) <> 0) Then
                vsepa = replaceword(formatTab(2).rtftext, vsepa, "ORDONNANCE")
            End If
        End If

        add_richtextbox(l_control_RTF, vsepa, l_medic, True, l_line, 0)
    End Sub

    ''' <summary>
    ''' Inserts a dosage after a drug line. It prefixes Vsepaposo2 and uses the POSOLOGIE template
    ''' in formatTab(1), falling back to formatTab(2).
    ''' </summary>
    Public Sub get_RTF_poso(ByRef l_control_RTF As RichTextBox, ByRef l_poso As String)
        ' 1 - on Garniture 2 - > 0 debut ; 1 - < 0 debut ; 3 - < 0 fin ; 4 > 0 fin
        Dim l_line As Short
        Dim l_medic As String = ""


        l_line = 0
        ' When g_sautposo is True (-1), the dosage goes on a new line (code 1) and the spacing
        ' check below is skipped.
        If g_sautposo = -1 Then
            l_line = 1
        ElseIf l_control_RTF.SelectionStart = 0 OrElse Asc(Mid(l_control_RTF.Text, l_control_RTF.SelectionStart, 1)) = 32 OrElse Asc(Mid(l_control_RTF.Text, l_control_RTF.SelectionStart, 1)) = 10 Then
        Else
            ' A space is added when the caret follows text that is not a space or line feed.
            ' Because l_poso is ByRef, the caller's string gets the space too.
            l_poso = " " & l_poso
        End If

        l_medic = Vsepaposo2 & l_poso

        ' 1 - on Garniture 2 - > 0 debut ; 1 - < 0 debut ; 3 - < 0 fin ; 4 > 0 fin
        If (GetPrivateProfileInt("ordonnance", "formatRTF1", 0, structures_publiques_generales.Filenameini) <> 0) Then
            l_medic = replaceword(formatTab(1).rtftext, l_medic, "POSOLOGIE")
        Else
            If (GetPrivateProfileInt("ordonnance", "formatRTF2", 0, structures_publiques_generales.Filenameini) <> 0) Then
                l_medic = replaceword(formatTab(2).rtftext, l_medic, "ORDONNANCE")
            End If
        End If


        add_richtextbox(l_control_RTF, l_medic, l_poso, True, l_line, 0)

    End Sub

    ''' <summary>
    ''' Inserts injection text without a separator and always uses position code 2. It uses the same
    ''' template priority as a drug line.
    ''' </summary>
    Public Sub get_RTF_Injection(ByRef l_control_RTF As RichTextBox, ByRef l_poso As String)
        ' 1 - on Garniture 2 - > 0 debut ; 1 - < 0 debut ; 3 - < 0 fin ; 4 > 0 fin
        Dim l_line As Short
        Dim l_medic As String = ""

        l_line = 0
        l_line = 2
        l_medic = l_poso

        ' 1 - on Garniture 2 - > 0 debut ; 1 - < 0 debut ; 3 - < 0 fin ; 4 > 0 fin
        If (GetPrivateProfileInt("ordonnance", "formatRTF0", 0, structures_publiques_generales.Filenameini) <> 0) Then
            l_medic = replaceword(formatTab(0).rtftext, l_medic, "PRESCRIPTION")
        Else
            If (GetPrivateProfileInt("ordonnance", "formatRTF2", 0, structures_publiques_generales.Filenameini) <> 0) Then
                l_medic = replaceword(formatTab(2).rtftext, l_medic, "ORDONNANCE")
            End If
        End If

        add_richtextbox(l_control_RTF, l_medic, l_poso, True, l_line, 0)

    End Sub

    ''' <summary>
    ''' Splits vcip on semicolons and keeps only tokens of exactly 7 characters in myarraytld. For
    ''' example, "1234567;123;7654321" stores two codes. When vci is non-zero, it may also enable
    ''' the interaction button.
    ''' </summary>
    Public Sub ciptld(ByRef vcip As String, ByRef vci As Short)
        Dim node As Object
        Dim vcar As Object
        Dim vtld As String
        Dim k As Integer
        ' The count is reset at each call, so callers must read myarraytld only up to vidxtld.
        vidxtld = 0
        If Not IsDBNull(vcip) Then
            If vcip <> "" Then
                k = Len(vcip)
                ' The inner loop moves node past each token and its semicolon, so Next lands on
                ' the next token's first character. For "1234567;7654321", node goes 1, 9, then
                ' 17, which ends the loop.
                For node = 1 To k
                    vtld = ""
                    vcar = Mid(vcip, node, 1)
                    While vcar <> ";"c And node < k + 1
                        vtld = vtld & vcar
                        node = node + 1
                        vcar = Mid(vcip, node, 1)
                    End While
                    If Len(vtld) = 7 Then
                        vidxtld += 1
                        ' ReDim Preserve sizes the array to the current count, so entries left
                        ' from a longer earlier list are dropped.
                        ReDim Preserve myarraytld(vidxtld)
                        myarraytld(vidxtld) = vtld
                        If vci Then
                            ' At least two drugs in total (existing interactions plus codes kept
                            ' here) are needed before the interaction button is enabled.
                            If vidxinter + vidxtld > 1 Then
                                Me.btinter.Enabled = True
                                Me.btinter.BackColor = System.Drawing.Color.Blue
                                Me.btinter.ForeColor = System.Drawing.Color.White
                                ' With the Vidal CD-ROM mode and automatic checking, ctlmdvidal
                                ' runs again for each qualifying code added.
                                If vtypevidal = "cdvidal" Then
                                    If vctlinter = "auto" Then
                                        ctlmdvidal()
                                    End If
                                End If
                            End If
                        End If
                    End If
                Next
            End If
        End If
    End Sub
    ''' <summary>
    ''' Returns False only when the description reports a file-opening error, the label is missing
    ''' from both prescription boxes (through ctllib), or an exception occurs. Codes that are not
    ''' numeric, or that have no pack, return True.
    ''' </summary>
    Public Overloads Function ctlcip_VidalAPI(ByRef vcip As String, ByRef vtxt As String, ByRef vtld As Boolean) As Boolean
        ' Versions 3 vidal
        Dim vcipref As String = ""
        Dim vigic As String = ""
        Dim reponse As Integer
        Dim vcdrom As String = ""
        Dim vimp As String = ""
        Dim v_select As String = ""
        ctlcip_VidalAPI = True
        ' Contrôle du cip
        Try
            Dim packs As PackService
            Dim ok As Boolean
            ' The pack is disposed as soon as fiche_cip is filled; only fiche_cip.description is
            ' kept.
            If IsNumeric(vcip) Then
                packs = vapi.GetService(Of PackService)()
                Dim coll_pack As VidalAPI.Domain.Pack = packs.SearchByCip(vcip)
                If Not coll_pack Is Nothing Then
                    nv_load_structure_cip_VidalAPI(coll_pack)
                    coll_pack.Dispose()
                    vcipref = fiche_cip.description
                End If
            End If

            ' End-of-distribution drugs are accepted without a message.
            If vcipref = "Fin d'exploitation." Then
            ElseIf vcipref = "Erreur ouverture fichier" Then
                If vtld Then
                    v_select = "(Médicament du T.L.D) " & vbCr & vbLf
                    v_select = FlashScreen.ChargerRessource(182, vcip, vtxt, v_select)
                End If
                g_MSG_titre = FlashScreen.ChargerRessource(103) 'Vidal : Interaction médicamenteuse
                g_MSG1 = FlashScreen.ChargerRessource(181, vcip, vtxt, v_select) 'Le medicament "######" n'existe pas dans le répertoire VIDAL
                g_MSG2 = FlashScreen.ChargerRessource(308) 'Impossible de poursuivre -> annulation
                MsgBox(g_MSG1 & g_MSG2, MsgBoxStyle.Exclamation, g_MSG_titre)
                ctlcip_VidalAPI = False
            Else
                ' When vtld is set, the label is not checked against the prescription text.
                If vtld Then
                Else ' Contrôler la redondance d'un médicament
                    If vcipref <> "" Then 'Found
                        ctlcip_VidalAPI = ctllib(vcipref)
                        GoTo saut
                    End If
                End If
            End If
saut:
            Return ctlcip_VidalAPI
        Catch e As Exception
            ' After an exception is shown, control falls through to the final Return False.
            MsgBox(e.Message, MsgBoxStyle.Critical, FlashScreen.ChargerRessource(103))
        End Try
        Return False

    End Function
    ''' <summary>
    ''' Returns 1 to keep the drug, 0 to cancel, or 2 to drop it. 1 covers empty or
    ''' end-of-distribution descriptions, codes with vtld set, and labels already found in the text.
    ''' </summary>
    Public Function ctlcip2(ByRef vcip As String, ByRef vtxt As String, ByRef vtld As Boolean) As Integer
        Dim vcipref As String = ""
        Dim vigic As String = ""
        Dim reponse As Integer
        Dim vcdrom As String = ""
        Dim vimp As String = ""
        Dim v_select As String = ""
        ctlcip2 = 1

        Dim packs As PackService
        Dim ok As Boolean

        ' Contrôle du cip
        If IsNumeric(vcip) Then
            packs = vapi.GetService(Of PackService)()
            Dim coll_pack As VidalAPI.Domain.Pack = packs.SearchByCip(vcip)
            If Not coll_pack Is Nothing Then
                nv_load_structure_cip_VidalAPI(coll_pack)
                coll_pack.Dispose()
                vcipref = fiche_cip.description
                vigic = fiche_cip.prescription
            End If
        End If
        ' An empty description (no pack or a non-numeric code) keeps the default of 1.
        Select Case vcipref
            Case Is = ""

            Case Is = "Fin d'exploitation."
            Case Is = "Erreur ouverture fichier"
                If vtld Then
                    v_select = "(Médicament du T.L.D) " & vbCr & vbLf
                    v_select = FlashScreen.ChargerRessource(182, vcip, vtxt, v_select)
                End If
                g_MSG_titre = FlashScreen.ChargerRessource(103) 'Vidal : Interaction médicamenteuse
                g_MSG1 = FlashScreen.ChargerRessource(181, vcip, vtxt, v_select) 'Le medicament "######" n'existe pas dans le répertoire VIDAL
                g_MSG2 = FlashScreen.ChargerRessource(308) 'Impossible de poursuivre -> annulation
                MsgBox(g_MSG1 & g_MSG2, MsgBoxStyle.Exclamation, g_MSG_titre)
                ctlcip2 = 0
            Case Else
                If vtld Then
                Else ' Contrôler la redondance d'un médicament
                    ' The prompt appears only if neither the label nor the prescription text is
                    ' found in either box. An empty prescription string counts as found, because
                    ' InStr returns 1 for an empty search string.
                    If InStr(Me.ordonnance.Text, vcipref) + InStr(Me.ordo2.Text, vcipref) = 0 And InStr(Me.ordonnance.Text, vigic) + InStr(Me.ordo2.Text, vigic) = 0 Then
                        Msg = "Le médicament ayant pour libelle : " & vbCrLf & vbCrLf & vcipref & vbCrLf & vbCrLf & "n'a pas été trouvé dans l'ordonnance."
                        Msg = Msg & vbLf & vbCrLf & vbCrLf & "Voulez vous le conserver pour le contrôle d'interaction ?"
                        Title = "Attention"
                        Response = MsgBox(Msg, MsgBoxStyle.YesNoCancel, Title)
                        ' The return codes are 1 to keep the drug, 2 to drop it and 0 to cancel.
                        If Response = MsgBoxResult.Yes Then ' yes
                            ctlcip2 = 1
                        ElseIf Response = MsgBoxResult.No Then    ' no
                            ctlcip2 = 2
                        ElseIf Response = MsgBoxResult.Cancel Then    ' cancel
                            ctlcip2 = 0
                        End If
                    End If
                End If
        End Select
    End Function

#End Region

#Region "Traitement des images"

#End Region


#End Region

End Class
