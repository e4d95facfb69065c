' Ties the patient's medical history, the structured prescription control Os and the drug checks
' together on the prescription form. save_antetext writes the seven history text boxes to the
' patient record, or flags the structured history controls instead, and mirrors the values onto
' Form2. ctlmdvidal calls it first when a save is pending, then builds code arrays from
' myarrayinter and myarraytld, runs the contraindication and interaction checks, and colours
' btinter with the outcome. controlecip decides from the prescription text whether btinter is
' enabled and may start ctlmdvidal automatically. load_Ordo_struct configures Os from the INI file
' before loading it, loadciptld reads the patient's tld row into BTtalc, and load_menu_ante builds
' the history menu from the same CAv0–CAv6 switches that gate the saved fields.
Option Strict Off
Option Explicit On

Imports doctor_referrer_information


Imports TVS.Antecedent
Imports TVS.Antecedent.Antecedent

Imports System.Security.Cryptography
Imports System.Text.Json
Imports Teleservices.UpgradeSupport

Partial Friend Class Form4ord
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Used by load_Ordo_struct, which sets the tooltip of Os.btnManuel through it depending on
    ''' whether e-prescription mode is on.
    ''' </summary>
    Public ToolTip1 As System.Windows.Forms.ToolTip

    'index des tableaux


#Region "ANTE"
    ''' <summary>
    ''' Goes ahead either automatically when ordonnance/saveauto is 1 or on the user's Yes in a
    ''' Yes/No box. With option/AnteStruct non-zero, nothing is written here and only the
    ''' FMSaveAnteNS flags change. Otherwise each field is written only when its CAv0–CAv6 switch is
    ''' 1, which is also the value when the key is missing, and the same switches decide which Form2
    ''' boxes are refreshed.
    ''' </summary>
    Public Sub save_antetext()
        Dim rs As DAO.Recordset
        Dim vloadantetxt As Integer

        ' appnameini is shared state and must hold the section name before the saveauto and CAv
        ' lookups below, which read it.
        appnameini = "ordonnance"
        If GetPrivateProfileInt(appnameini, "saveauto", 0, Filenameini) = 1 Then
            Response = vbYes
        Else
            g_MSG_titre = FlashScreen.ChargerRessource(103)
            g_MSG1 = FlashScreen.ChargerRessource(271)
            DgDef = vbYesNo + vbExclamation
            Response = MsgBox(g_MSG1, DgDef, g_MSG_titre)
        End If
        If Response = vbYes Then
            vloadantetxt = GetPrivateProfileInt("option", "AnteStruct", 0, Filenameini)

            ' In structured mode this form's control gets True, while the copies on Form2 and on
            ' Form3 (only when that form is loaded) get False.
            If vloadantetxt <> 0 Then 'antecedents structures
                AnteStruct1.FMSaveAnteNS = True
                Form2.AnteStruct1.FMSaveAnteNS = False
                If is_form_load("Form3con") Then
                    Form3.AnteStruct1.FMSaveAnteNS = False
                End If
            Else
                ' Val then CLng turn identgene into a number, so non-numeric text becomes 0 and
                ' the query still runs with a plain numeric condition.
                rs = mydb.OpenRecordset("select * from patient where identifiant = " & CLng(Val(identgene)), DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)
                ' BOF and EOF both True means no matching patient row; nothing is written then,
                ' but the Form2 boxes below are still refreshed from textante.
                If Not (rs.BOF And rs.EOF) Then
                    ' The edit, the timestamp and Update run in one transaction; any failure rolls
                    ' back, closes the recordset and rethrows, so the caller gets the error and
                    ' Form2 is not touched.
                    DAODBEngine_definst.BeginTrans()
                    Try

                    rs.Edit()
                    ' Each index i pairs textante(i) with one column: 0 antecedent, 1 antechi, 2
                    ' anteob, 3 antefa, 4 antetrans, 5 allergie, 6 ante5; "CAv" & Trim(i) builds
                    ' the key "CAv0" to "CAv6".
                    If GetPrivateProfileInt(appnameini, "CAv" & Trim(0), 1, Filenameini) = 1 Then
                        rs.Fields("antecedent").Value = textante(0).Text
                    End If
                    If GetPrivateProfileInt(appnameini, "CAv" & Trim(1), 1, Filenameini) = 1 Then
                        rs.Fields("antechi").Value = textante(1).Text
                    End If
                    If GetPrivateProfileInt(appnameini, "CAv" & Trim(2), 1, Filenameini) = 1 Then
                        rs.Fields("anteob").Value = textante(2).Text
                    End If
                    If GetPrivateProfileInt(appnameini, "CAv" & Trim(3), 1, Filenameini) = 1 Then
                        rs.Fields("antefa").Value = textante(3).Text
                    End If
                    If GetPrivateProfileInt(appnameini, "CAv" & Trim(4), 1, Filenameini) = 1 Then
                        rs.Fields("antetrans").Value = textante(4).Text
                    End If
                    If GetPrivateProfileInt(appnameini, "CAv" & Trim(5), 1, Filenameini) = 1 Then
                        rs.Fields("allergie").Value = textante(5).Text
                    End If
                    If GetPrivateProfileInt(appnameini, "CAv" & Trim(6), 1, Filenameini) = 1 Then
                        rs.Fields("ante5").Value = textante(6).Text
                    End If
                    ' Datemaj is refreshed on every edit, even when all seven switches are 0, as
                    ' day/month/year text followed by 24-hour time.
                    rs.Fields("Datemaj").Value = Now.ToString("dd/MM/yyyy HH:mm:ss")

                    rs.Update(DAO.UpdateTypeEnum.dbUpdateRegular, False)

                    DAODBEngine_definst.CommitTrans(0)
                    Catch
                        DAODBEngine_definst.Rollback()
                        rs.Close()
                        Throw
                    End Try
                End If
                ' Reached both with and without a matching row, so the recordset is closed exactly
                ' once on the normal path.
                rs.Close()
                rs = Nothing

                ' Same switches as the write above, so Form2 shows exactly the fields that were
                ' saved; note that Form2's boxes anteobste and allergies carry different names
                ' from their columns.
                If GetPrivateProfileInt(appnameini, "CAv" & Trim(0), 1, Filenameini) = 1 Then
                    Form2.antecedent.Text = textante(0).Text
                End If
                If GetPrivateProfileInt(appnameini, "CAv" & Trim(1), 1, Filenameini) = 1 Then
                    Form2.antechi.Text = textante(1).Text
                End If
                If GetPrivateProfileInt(appnameini, "CAv" & Trim(2), 1, Filenameini) = 1 Then
                    Form2.anteobste.Text = textante(2).Text
                End If
                If GetPrivateProfileInt(appnameini, "CAv" & Trim(3), 1, Filenameini) = 1 Then
                    Form2.antefa.Text = textante(3).Text
                End If
                If GetPrivateProfileInt(appnameini, "CAv" & Trim(4), 1, Filenameini) = 1 Then
                    Form2.antetrans.Text = textante(4).Text
                End If
                If GetPrivateProfileInt(appnameini, "CAv" & Trim(5), 1, Filenameini) = 1 Then
                    Form2.allergies.Text = textante(5).Text
                End If
                If GetPrivateProfileInt(appnameini, "CAv" & Trim(6), 1, Filenameini) = 1 Then
                    Form2.ante5.Text = textante(6).Text
                End If
            End If
        End If
    End Sub
#End Region

#Region "VIDAL"
    ''' <summary>
    ''' Joins the non-Nothing codes in row 0 of myarrayinter, positions 0 to vidxinter - 1, with ";"
    ''' and stores the result in vcipordo. For entries "A", Nothing, "B" the result is "A;B"; with
    ''' vidxinter 0 or only Nothing entries it is an empty string.
    ''' </summary>
    Public Sub ctlcipordo()

        Dim index As Object
        Dim s, vdl1 As String

        s = Trim(ordonnance.Text) + Trim(ordo2.Text)
        vdl1 = ""

        For index = 0 To vidxinter - 1
            If Not myarrayinter(0, index) Is Nothing Then
                If vdl1 = "" Then
                    vdl1 = myarrayinter(0, index)
                Else
                    vdl1 = vdl1 & ";" & myarrayinter(0, index)
                End If
            End If
        Next
        vcipordo = vdl1

    End Sub


    ''' <summary>
    ''' Saves pending history first; then, unless flicmediavidal returns 0, builds the code arrays,
    ''' runs the contraindication check and then the interaction check, and reports through
    ''' btinter's colour: red for an alert, green or blue for none, white on blue after a failure.
    ''' </summary>
    Public Sub ctlmdvidal()

        'merge al text antec avant de lancer interactions
        If l_savetextante And GetPrivateProfileInt("vidal", "ctlcid", 1, Filenameini) = 1 Then
            ' Only runs when contraindication checking is on (vidal/ctlcid, default 1); clearing
            ' l_savetextante keeps later runs from saving again while it stays False.
            Call save_antetext()
            l_savetextante = False
        End If

        Dim index As Object
        Dim vchaine, ordon, vdl1 As String
        Dim previous_val As Boolean

        Dim sent_str_vidal(), sent_str_vidal_cip() As String


        ' A zero from flicmediavidal stops the run: a beep, a message chosen by vardemo (resource
        ' 183 in demo mode, 184 otherwise) and a red button with white text.
        If flicmediavidal() = 0 Then
            Call Beep()
            g_MSG_titre = FlashScreen.ChargerRessource(103)
            If vardemo Then
                g_MSG1 = FlashScreen.ChargerRessource(183)
            Else
                g_MSG1 = FlashScreen.ChargerRessource(184)
            End If
            MsgBox(g_MSG1, vbInformation, g_MSG_titre)
            btinter.BackColor = System.Drawing.Color.Red
            btinter.ForeColor = System.Drawing.Color.White
        Else

            Try

                ChDrivechrdir(vevidal)

                ' When vctlcip is set and ctlciplib returns False, the run ends with btinter white
                ' on blue, the same colours as the error path below.
                If vctlcip Then
                    If Not ctlciplib() Then
                        btinter.ForeColor = System.Drawing.Color.White
                        btinter.BackColor = System.Drawing.Color.Blue
                        Exit Sub
                    End If
                End If


                previous_val = True

                ordon = Trim(ordonnance.Text) + Trim(ordo2.Text)

                vdl1 = ""


                ' Concatenates codes with no separator, Nothing adding nothing; vdl1 is only used
                ' later through Val to pick blue or green, so codes "340" and "12" give "34012"
                ' and green, while no codes, or text starting with a letter, give 0 and blue.
                For index = 0 To vidxinter - 1
                    vdl1 = vdl1 & myarrayinter(0, index)

                Next


                vchaine = vdl1

                ' myarraytld is read from 1 to vidxtld, not from 0; blank entries are skipped and
                ' the rest are trimmed before being appended.
                For index = 1 To vidxtld

                    If Not myarraytld(index) = "" Then

                        vdl1 = vdl1 & Trim(myarraytld(index))

                    End If
                Next

                Dim responseProc As Boolean
                Dim sent_str_vidalTXT As String = ""

                ' Generation des tableaux de CIS
                ' responseProc  donne un retour vrai ou faux apres analyse

                ReDim sent_str_vidal_cip(0)
                ' ReDim (0) leaves one empty slot at index 0 in each array and entries are
                ' appended after it, so real codes start at index 1. sent_str_vidal_cip gets only
                ' the myarrayinter codes, while sent_str_vidal gets those plus the tld entries,
                ' which are not trimmed here.
                ReDim sent_str_vidal(0)
                Dim chaine_alert As String = ""

                For index = 0 To vidxinter - 1

                    If Not myarrayinter(0, index) Is Nothing Then

                        ReDim Preserve sent_str_vidal_cip(UBound(sent_str_vidal_cip) + 1)
                        sent_str_vidal_cip(UBound(sent_str_vidal_cip)) = myarrayinter(0, index)

                        ReDim Preserve sent_str_vidal(UBound(sent_str_vidal) + 1)
                        sent_str_vidal(UBound(sent_str_vidal)) = myarrayinter(0, index)

                    End If
                Next
                For index = 1 To vidxtld
                    If Not myarraytld(index) = "" Then

                        ReDim Preserve sent_str_vidal(UBound(sent_str_vidal) + 1)
                        sent_str_vidal(UBound(sent_str_vidal)) = myarraytld(index)

                    End If
                Next

                ' verifier les contre-indications
                If GetPrivateProfileInt("vidal", "ctlcid", 1, Filenameini) = 1 Then

                    ' The antecedent text goes with the codes only when vidal/antecid is 1
                    ' (default); otherwise an empty string is sent.
                    If GetPrivateProfileInt("vidal", "antecid", 1, Filenameini) = 1 Then
                        sent_str_vidalTXT = nv_load_string_antecedent()
                    End If
                    responseProc = nv_ctlcontreindic_VidalAPI(sent_str_vidal, sent_str_vidalTXT)

                    ' A positive contraindication result opens the selection with the drug codes
                    ' only and leaves through Exit Sub, so the interaction check, the Bt_IAM click
                    ' and g_inter_replace are all skipped for that run.
                    If responseProc Then
                        previous_val = True

                        IxraNix.TVS_Form5.TabStrip1.TabIndex = 1
                        btinter.BackColor = System.Drawing.Color.Red

                        'Affiche interaction !
                        nv_ouvrir_vidal_selection_VidalAPI(sent_str_vidal_cip)

                        Exit Sub
                    End If

                End If

                ' verifier les interactions
                previous_val = nv_ctrinter_VidalAPI(sent_str_vidal)

                If previous_val = True Then
                    IxraNix.TVS_Form5.TabStrip1.TabIndex = 1
                    btinter.BackColor = System.Drawing.Color.Red

                    'Affiche interaction !
                    nv_ouvrir_vidal_selection_VidalAPI(sent_str_vidal_cip)

                Else
                    If InStr(chaine_alert, "La liste de sélection") Then
                        MsgBox(chaine_alert, vbExclamation, "Attention")
                    Else
                        ' Reached when no interaction was found: green for a non-zero Val of the
                        ' collected codes, blue when Val reads 0.
                        If Val(vdl1) = 0 Then
                            btinter.BackColor = System.Drawing.Color.Blue
                        Else
                            btinter.BackColor = System.Drawing.Color.Green
                        End If
                    End If
                End If

                ' Bt_IAM is clicked from code unless its Tag is "IAM_auto"; it is enabled first
                ' because PerformClick does nothing on a disabled button.
                If TVS_Form5.Bt_IAM.Tag <> "IAM_auto" Then
                    TVS_Form5.Bt_IAM.Enabled = True
                    TVS_Form5.Bt_IAM.PerformClick()
                End If
                ' Set only by runs that get past both checks without a contraindication alert.
                g_inter_replace = True

            Catch ex As Exception
                ' Any exception raised inside the checks ends here: the message is shown under
                ' resource 103 as title and the button goes back to white on blue.
                btinter.ForeColor = System.Drawing.Color.White
                btinter.BackColor = System.Drawing.Color.Blue
                MsgBox(ex.Message, vbExclamation, FlashScreen.ChargerRessource(103))
            End Try

        End If

    End Sub


    Public Sub execdvidal(ByRef vdde As Short, ByRef vcipdde As String)
    End Sub

#End Region


    ''' <summary>
    ''' Options are pushed into Os before ChargerOrdonnance(False) and Afficher; only DefautDureeEn
    ''' is changed after them, in HAS mode, together with the print buttons and list combos of this
    ''' form.
    ''' </summary>
    Public Sub load_Ordo_struct()
        Dim nb As String = ""

        Os.db = mydb
        Os.Ini = Filenameini
        Os.IdPatient = CInt(identgene)
        ' The consultant's name is used whenever it is non-empty, otherwise the doctor's own name.
        If varconsultant <> "" Then
            Os.consultant = varconsultant
        Else
            Os.consultant = varnomdoc
        End If
        ' Each display switch is True for any non-zero INI value. Defaults differ per key, AvecBCB
        ' reads BCBsession/Lien with default 0, and AvecVidal is always False here.
        Os.AvecPresentation = GetPrivateProfileInt("ordo_struct", "AfficherPresentation", 1, Filenameini) <> 0
        Os.AvecNombreUP = GetPrivateProfileInt("ordo_struct", "AfficherNbre", 1, Filenameini) <> 0
        Os.AvecPrix = GetPrivateProfileInt("ordo_struct", "AfficherPrix", 1, Filenameini) <> 0
        Os.AvecVidal = False
        Os.AvecBCB = GetPrivateProfileInt("BCBsession", "Lien", 0, Filenameini) <> 0
        Os.AvecSupprimes = GetPrivateProfileInt("ordo_struct", "AfficherSuppr", 1, Filenameini) <> 0
        Os.ToutesOrdoType = GetPrivateProfileInt("ordo_struct", "AfficherTtesOrdoType", 1, Filenameini) <> 0
        Os.SansLignesSurGrid = GetPrivateProfileInt("ordo_struct", "AfficherQuadriage", 0, Filenameini) <> 0
        Os.TableOrdoTypeSimple = vtb_comboexamen
        Os.OrdoTypeStructSeulement = GetPrivateProfileInt("ordo_struct", "AfficherOrdoTypeStruct", 0, Filenameini) <> 0

        Os.VerificationEnContinu = GetPrivateProfileInt("ordo_struct", "InterContinu", 1, Filenameini) <> 0

        ' Str puts a leading space before non-negative numbers, so the default duration 1 is
        ' stored as " 1".
        Os.DefautDuree = Str(GetPrivateProfileInt("ordo_struct", "Duree", 1, Filenameini))
        ' Unit codes 0 to 5 map to N, H, J, S, M, A; a missing key gives 3, so "S", and any other
        ' value leaves DefautDureeEn unchanged.
        Select Case GetPrivateProfileInt("ordo_struct", "DureeEn", 3, Filenameini)
            Case 0 : Os.DefautDureeEn = "N"
            Case 1 : Os.DefautDureeEn = "H"
            Case 2 : Os.DefautDureeEn = "J"
            Case 3 : Os.DefautDureeEn = "S"
            Case 4 : Os.DefautDureeEn = "M"
            Case 5 : Os.DefautDureeEn = "A"
        End Select

        Dim existe_loc As Integer
        existe_loc = GetPrivateProfileInt("ordonnance", "bt_location_top", 1, Filenameini)
        ' With Option Strict Off the Integer is compared to "1" after implicit conversion. The
        ' default 1 moves TLP2 to row 1 with height 7 and collapses row 4, so this layout applies
        ' unless the key holds another value.
        If existe_loc = "1" Then
            Os.TLP0.RowStyles.Item(1).Height = 7
            Os.TLP0.SetRow(Os.TLP2, 1)
            Os.TLP0.RowStyles.Item(4).Height = 0
        End If

        Os.g.BackColor = Label7.BackColor
        Os.g.DefaultCellStyle.BackColor = Combodateordo.BackColor
        Os.g.DefaultCellStyle.ForeColor = Combodateordo.ForeColor

        Os.ChargerOrdonnance(False)
        Os.Afficher()

        ' HAS mode forces the default unit to "N" whatever DureeEn says. E-prescription mode then
        ' shows the two e-prescription print buttons in place of BTimprimer and Btdirectprint, and
        ' the other branch does the reverse; outside HAS mode none of these are touched here.
        If modeHAS Then
            Os.DefautDureeEn = "N"
            If modeEprescription Then

                BTimprimer_Epres_a_C.Visible = True
                BTimprimer_Epres_s_C.Visible = True

                BTimprimer.Visible = False
                Btdirectprint.Visible = False

                ToolTip1.SetToolTip(Os.btnManuel, "Ajouter, Historique, Recherche e-prescription... (Alt+A)")

                ' With ActiverListeOrdo = 1 only one set of list combos shows: here combos 2 and 3
                ' in columns 11 and 9 (width 18) while column 13 of combo 1 is collapsed; the
                ' branch below does the opposite.
                existe_loc = GetPrivateProfileInt("ordonnance", "ActiverListeOrdo", 0, Filenameini)
                If existe_loc = "1" Then
                    Combo_listeordo1.Visible = False
                    Combo_listeordo2.Visible = True
                    Combo_listeordo3.Visible = True

                    TLP1.ColumnStyles.Item(13).Width = 0
                    TLP1.ColumnStyles.Item(11).Width = 18
                    TLP1.ColumnStyles.Item(9).Width = 18

                End If

            Else

                BTimprimer_Epres_a_C.Visible = False
                BTimprimer_Epres_s_C.Visible = False

                BTimprimer.Visible = True
                Btdirectprint.Visible = True

                ToolTip1.SetToolTip(Os.btnManuel, "Ajouter, Historique... (Alt+A)")

                existe_loc = GetPrivateProfileInt("ordonnance", "ActiverListeOrdo", 0, Filenameini)
                If existe_loc = "1" Then
                    Combo_listeordo1.Visible = True
                    Combo_listeordo2.Visible = False
                    Combo_listeordo3.Visible = False


                    TLP1.ColumnStyles.Item(13).Width = 18
                    TLP1.ColumnStyles.Item(11).Width = 0
                    TLP1.ColumnStyles.Item(9).Width = 0


                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reads the patient's first tld row: its trimmed cip becomes BTtalc.Tag, or "" when null or
    ''' when there is no row. The button turns red if Texte or Texte2 holds non-empty text and stays
    ''' black otherwise. The tag is then passed to ciptld with -1, even when empty.
    ''' </summary>
    Public Sub loadciptld()

        BTtalc.ForeColor = System.Drawing.ColorTranslator.FromOle(vbBlack)

        Msg = "select * from tld where tld.identifiant = " & CLng(Val(identgene))

        Dim rs As DAO.Recordset = mydb.OpenRecordset(Msg, DAO.RecordsetTypeEnum.dbOpenDynaset, dbOptions)
        If Not (rs.BOF And rs.EOF) Then

            rs.MoveFirst()

            If Not IsDBNull(rs.Fields("cip").Value) Then
                BTtalc.Tag = Trim(rs.Fields("cip").Value)
            Else
                BTtalc.Tag = ""

            End If

            ' test d un autre champ
            If Not IsDBNull(rs.Fields("Texte").Value) Then
                If rs.Fields("Texte").Value <> "" Then
                    BTtalc.ForeColor = System.Drawing.ColorTranslator.FromOle(vbRed)
                End If
            End If
            If Not IsDBNull(rs.Fields("Texte2").Value) Then
                If rs.Fields("Texte2").Value <> "" Then
                    BTtalc.ForeColor = System.Drawing.ColorTranslator.FromOle(vbRed)
                End If
            End If
        Else
            BTtalc.Tag = ""
        End If
        rs.Close()

        ciptld(BTtalc.Tag, -1)


    End Sub

    Private Sub controlecip()

        Dim index As Object
        Dim index1, j As Short
        Dim s As String
        Dim nbcontrole As Short

        s = Trim(ordonnance.Text) + Trim(ordo2.Text)

        nbcontrole = 0
        ' Empty prescription text returns at once and leaves btinter as it was.
        If s = "" Then
            Exit Sub

        End If
        For index = 0 To vidxinter - 1

            ' Each label in row 1 of myarrayinter that occurs in the text is cut out of s
            ' everywhere and counted once, and an empty label counts without a search. Because
            ' matches are removed, a later label that only occurred inside an earlier one is no
            ' longer found.
            If myarrayinter(1, index) <> "" Then
                If InStr(s, myarrayinter(1, index)) <> 0 Then
                    While InStr(s, myarrayinter(1, index)) <> 0
                        ' Cut example: s "ABCDE" and label "CD" give InStr 3, index1 2 and j 4, so
                        ' Left(s, 2) "AB" plus Right(s, 1) "E" leaves "ABE".
                        index1 = InStr(s, myarrayinter(1, index)) - 1
                        j = index1 + Len(myarrayinter(1, index))
                        s = Microsoft.VisualBasic.Left(s, index1) & Microsoft.VisualBasic.Right(s, Len(s) - j)
                    End While
                    nbcontrole = nbcontrole + 1
                End If
            Else
                nbcontrole = nbcontrole + 1
            End If
        Next

        ' Enabled when counted drugs plus tld entries exceed one, such as two found labels or one
        ' label plus one tld entry. With vidal/ctlcid at its default 1 it is enabled for any
        ' non-empty text. The check starts automatically only when g_vidal is set and vctlinter is
        ' "auto".
        If nbcontrole + vidxtld > 1 _
            Or GetPrivateProfileInt("vidal", "ctlcid", 1, Filenameini) = 1 Then
            btinter.Enabled = True
            btinter.BackColor = System.Drawing.Color.Blue
            btinter.ForeColor = System.Drawing.Color.White

            If g_vidal Then
                If vctlinter = "auto" Then
                    Call ctlmdvidal()
                End If
            End If
        Else
            btinter.Enabled = False
        End If
    End Sub

#Region "Antecedents structures"
    ''' <summary>
    ''' Rebuilds the history drop-down on each call; clearing it first keeps items from doubling
    ''' when called again.
    ''' </summary>
    Public Sub load_menu_ante()
        Dim i As Integer
        Dim cleLibelle As String
        Dim entree As String

        appnameini = "ordonnance"
        TSMI_Ajouter_ante.DropDownItems.Clear()

        For i = 0 To 6
            ' The 255-space buffer receives at most 250 characters, and Left with the returned
            ' length drops the padding; a missing or empty LibAnte key gives "" and so the
            ' built-in label.
            entree = Space(255)
            cleLibelle = "LibAnte" & i
            Dim Longueur As Integer = GetPrivateProfileString("option", cleLibelle, "", entree, 250, Filenameini)
            Dim entree_label As String = Microsoft.VisualBasic.Left(entree, Longueur)
            ' Uses the same CAv0–CAv6 switches as save_antetext, so a category switched off is
            ' neither offered here nor saved there.
            If GetPrivateProfileInt(appnameini, "CAv" & Trim(i), 1, Filenameini) = 1 Then
                Select Case i
                    Case 0 : If entree_label = "" Then entree_label = "Antécédents médicaux"
                    Case 1 : If entree_label = "" Then entree_label = "Antécédents chirurgicaux"
                    Case 2 : If entree_label = "" Then entree_label = "Antécédents obstétricaux"
                    Case 3 : If entree_label = "" Then entree_label = "Antécédents familiaux"
                    Case 4 : If entree_label = "" Then entree_label = "Transfusions"
                    Case 5 : If entree_label = "" Then entree_label = "allergies"
                    Case 6 : If entree_label = "" Then entree_label = "Option libre"
                End Select
                With TSMI_Ajouter_ante.DropDownItems.Add(entree_label)
                    ' Tag keeps the category index 0 to 6, the same index that selects textante
                    ' and the CAv key in save_antetext.
                    .Tag = i
                End With
            End If
        Next
    End Sub
#End Region

End Class
