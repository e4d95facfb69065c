' Handles the buttons that act on a saved prescription chosen in Combodateordo, whose selected
' index maps through arrayidentordo to a database key. Renewing (command3d20) and editing
' (Command3D1) both first look in S_Ordo for a structured version and hand it to Os when the ini
' file enables structured mode. Otherwise renewing copies Texte/Rtf and texte2/rtf2 from the
' ordonnance table into the two rich-text boxes, rebuilds the interaction code list from the cip
' field and may delete the old record through Commandsup, while editing fills Formcorrection and
' shows it modally. Other handlers toggle the format panel, open the rmo help file and step the
' combo selection.
Option Strict Off
Option Explicit On

Imports DAO
Imports VB = Microsoft.VisualBasic
Imports vdao = DAO
Partial Friend Class Form4ord
	Inherits System.Windows.Forms.Form
	
	'Déclaration des variables.
	
	Private Sub command3d20_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles command3d20.MouseUp
		Dim Button As Short = eventArgs.Button \ &H100000
		Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
		' x is overwritten further down with the length of the cip string, so this scaled value
		' does not reach that loop.
		Dim x As Single = 15 * eventArgs.X
		Dim y As Single = 15 * eventArgs.Y
		' Raises the button's Click event, so any Click handlers run before the renewal logic
		' below.
		command3d20.PerformClick()
		Dim rsOrdoStruct As vdao.Recordset
		' Without a selection there is no key into arrayidentordo, so there is nothing to renew.
		If Combodateordo.SelectedIndex = -1 Then Exit Sub
		
        ' A matching idordosimple row in S_Ordo marks the prescription as structured; that case is
        ' handled entirely in this block and the method returns without touching the plain text
        ' boxes.
        rsOrdoStruct = mydb.OpenRecordset("select * from S_Ordo where idordosimple = " & Val(arrayidentordo(Combodateordo.SelectedIndex)), vdao.RecordsetTypeEnum.dbOpenDynaset, dbOptions)
        If Not (rsOrdoStruct.EOF) Then
            ' Structured mode is read from the ordo_struct key of the ini file; only 1 enables it,
            ' and a missing key yields the default 0.
            If GetPrivateProfileInt("ordo_struct", "ordo_struct", 0, Filenameini) = 1 Then
                If Not Os.Visible Then
                    ' When Os is hidden, a click on Imagetab item 4 is simulated before the
                    ' structured prescription is loaded.
                    Imagetab_Click(Imagetab.Item(4), New System.EventArgs())
                End If
                ' The S_Ordo id must be set before ChargerOrdonnance, Renouveller and Afficher,
                ' which are called in that order.
                Os.IdOrdoStruct = rsOrdoStruct.Fields("id").Value
                Os.ChargerOrdonnance()
                Os.Renouveller()
                Os.Afficher()
            Else
                MsgBox("Cette ordonnance a été générée en mode structurée, " & vbCrLf & "le mode structurée n'étant pas actif sur ce poste" & vbCrLf & "vous ne pouvez pas renouveler cette ordonnance.", vbInformation)
            End If
            rsOrdoStruct.Close()
            Exit Sub
        End If
        rsOrdoStruct.Close()

        '  'verifie les droits de suppression
        'si suppression d'un droit autorise
        'demande la confirmation de suppression
        Response = vbNo
        ' Response is preset to vbNo, so the deletion at the end only happens after a Yes here.
        ' The question is only asked when vsupordoold is 0 and the user holds the Suppression
        ' right on this form; Cancel abandons the renewal, No renews without deleting.
        If vsupordoold = 0 Then

            If controle_droit(Me.Name, "Suppression") Then

                g_MSG_titre = FlashScreen.ChargerRessource(103)
                g_MSG1 = FlashScreen.ChargerRessource(175)

                ' Yes/No/Cancel buttons, with the third button (Cancel) as default.
                DgDef = vbYesNoCancel + vbExclamation + vbDefaultButton3

                Response = MsgBox(g_MSG1, DgDef, g_MSG_titre)

                If Response = MsgBoxResult.Cancel Then
                    Exit Sub
                End If
            End If

        End If

        'Controle en mode ordonnance structurée.
        If GetPrivateProfileInt("ordo_struct", "ordo_struct", 0, Filenameini) = 1 Then
            ' In structured mode Os is asked to go back to normal mode first; if it is still
            ' visible afterwards, the renewal stops here.
            Os_RevenirEnModeNormal(Os, Nothing)
            If Os.Visible Then Exit Sub
        End If

        Dim rs As vdao.Recordset
        ' Wait cursor for the database and copy work, set back to the default at the end of the
        ' method.
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        'declare l'absence d'objet lie ou supprime
        vdelobjlie = -1

        ' A blank key skips the text copy, but copieobjet and the icon reload below still run.
        If Trim(arrayidentordo(Combodateordo.SelectedIndex)) <> "" Then
            'requete pour supprimer l'ordonnance
            rs = mydb.OpenRecordset("select * from ordonnance " & "where ordonnance.identordonnance = " & Val(Trim(arrayidentordo(Combodateordo.SelectedIndex))), vdao.RecordsetTypeEnum.dbOpenSnapshot, dbOptions)
            'demande la suppression de l'exam et de ses elements
            'recherche si presence d'une ordonnance a supprimer
            If Not (rs.BOF And rs.EOF) Then
                ' n is 1 when ordonnance already holds text and 0 when it is empty; it is passed
                ' to add_richtextbox with the RTF and plain text.
                If Not IsDBNull(rs.Fields("Texte").Value) Then
                    Dim n As Short = 0
                    If ordonnance.Text <> "" Then
                        n = 1
                    End If
                    Dim rtf, p2 As String
                    rtf = ""
                    p2 = ""
                    If Not IsDBNull(rs.Fields("Rtf").Value) Then
                        rtf = rs.Fields("Rtf").Value
                    End If
                    If Not IsDBNull(rs.Fields("Texte").Value) Then
                        p2 = rs.Fields("Texte").Value
                    End If
                    ' A null Datemaj discards the stored Rtf, so only the plain Texte is passed
                    ' even when Rtf is filled.
                    If IsDBNull(rs.Fields("Datemaj").Value) Then
                        rtf = ""
                    End If
                    Call add_richtextbox(ordonnance, rtf, p2, True, n, 0)
                End If
                'si rajout d'une deuxième ordonnance alors on affiche la 2eme zone dans l'impression de l'ordo

                If Not IsDBNull(rs.Fields("texte2").Value) Then
                    ' A non-null texte2 means a second zone; Checkbz is ticked before ordo2 is
                    ' filled the same way as the first box.
                    If Checkbz.Checked = False Then Checkbz.Checked = True
                    Dim n As Short = 0
                    If ordo2.Text <> "" Then
                        n = 1
                    End If
                    Dim rtf, p2 As String
                    rtf = ""
                    p2 = ""
                    If Not IsDBNull(rs.Fields("rtf2").Value) Then
                        rtf = rs.Fields("rtf2").Value
                    End If
                    If Not IsDBNull(rs.Fields("texte2").Value) Then
                        p2 = rs.Fields("texte2").Value
                    End If

                    ' Same rule as the first zone: without Datemaj, rtf2 is dropped in favour of
                    ' texte2.
                    If IsDBNull(rs.Fields("Datemaj").Value) Then
                        rtf = ""
                    End If

                    Call add_richtextbox(ordo2, rtf, p2, True, n, 0)
                End If


                ' Only an rmo value of 1 ticks Crmo; null or any other value leaves the box as it
                ' was.
                If Not IsDBNull(rs.Fields("rmo").Value) Then
                    If rs.Fields("rmo").Value = 1 Then
                        Crmo.Checked = True
                    End If
                End If
                'en mode vidal on alimente le tableau myarrayinter avec les codes cip qui sont associé à l'ordonnance
                If Not IsDBNull(rs.Fields("cip").Value) Then
                    If rs.Fields("cip").Value <> "" Then
                        Dim ch As String
                        Dim i As Object
                        Dim car As Object
                        Const longcode As Short = 7
                        ' cip holds codes separated by ';'. The inner loop collects characters
                        ' until a ';' or until i passes the end, where Mid returns an empty
                        ' string. Next then steps over the separator. Example: "1234567;89" has
                        ' length 10; the first pass collects "1234567" and stops at i=8, Next
                        ' moves to 9, "89" is collected and i stops at 11, ending the loop.
                        x = Len(rs.Fields("cip").Value)

                        For i = 1 To x
                            ch = ""
                            car = Mid(rs.Fields("cip").Value, CInt(i), 1)
                            While car <> ";"c And i <> x + 1
                                'concatene la chaine de carateres
                                ch = ch & car
                                i = i + 1
                                car = Mid(rs.Fields("cip").Value, CInt(i), 1)
                            End While
                            'si on a un code de longueur inferieure ou superieur on n'affiche rien
                            If Len(ch) = longcode Then
                                ' Each kept code adds one column to myarrayinter, with the code in
                                ' row 0 and an empty string in row 1; vidxinter keeps counting
                                ' across calls.
                                vidxinter = vidxinter + 1
                                ReDim Preserve myarrayinter(1, vidxinter)
                                myarrayinter(0, vidxinter) = ch
                                myarrayinter(1, vidxinter) = ""
                                ' Once vidxinter plus vidxtld exceeds 1, btinter is enabled and
                                ' drawn white on blue. With g_vidal on and vctlinter set to
                                ' "auto", ctlmdvidal runs for every code added past that point.
                                If vidxinter + vidxtld > 1 Then
                                    btinter.Enabled = True
                                    btinter.BackColor = System.Drawing.Color.Blue
                                    btinter.ForeColor = System.Drawing.Color.White
                                    If g_vidal = True Then
                                        If vctlinter = "auto" Then Call ctlmdvidal()
                                    End If
                                End If
                            End If
                        Next i
                    End If
                End If
            End If
            rs.Close()
        End If


        'appel a la fonction copieobjet qui, s'il en existe, va copier/coller les objets associés à l'ordonnance
        Call copieobjet()
        ' The icon list is reloaded after copieobjet has run.
        Call load_liste_icone_new()
        x = minute2(2)
        ' Deletion only follows a Yes to the first question. If vdelobjlie is still 0 after
        ' copieobjet, a second Yes/No is asked, and No keeps the old prescription.
        If Response = MsgBoxResult.Yes Then
            If vdelobjlie = 0 Then
                'message d'erreur signalant que l'ordonnance n'est pas supprimée => copieobjet
                'charge les msgbox
                g_MSG_titre = FlashScreen.ChargerRessource(103)
                g_MSG1 = FlashScreen.ChargerRessource(176)

                DgDef = vbYesNo + vbExclamation
                Response = MsgBox(g_MSG1, DgDef, g_MSG_titre)
                If Response = MsgBoxResult.No Then
                    Exit Sub
                End If
            End If
            '***suppression physique (non reversible)*** !!!
            Commandsup.Tag = "no_msg"
            ' Tag is set to no_msg before the programmatic click, so Commandsup's handler receives
            ' that marker.
            Commandsup.PerformClick()
        End If
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

    End Sub

    Private Sub commandformat_ClickEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles commandformat.Click
        ' The button text doubles as the toggle state: F> shows TLP_Format and becomes F<, and F<
        ' hides it again.
        If commandformat.Text = "F>" Then
            commandformat.Text = "F<"
            TLP_Format.Visible = True
        Else
            commandformat.Text = "F>"
            TLP_Format.Visible = False
        End If
    End Sub


    Private Sub Commandrmo_ClickEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Commandrmo.Click

        'Ouvre le type d'aide.
        If System.IO.File.Exists(jusquainverse(varpathelp, "\") & "rmo.hlp") Then
            ' The help file is looked for in the folder returned by jusquainverse on varpathelp
            ' and opened only if it exists, at its keyword index.
            System.Windows.Forms.Help.ShowHelp(Me, jusquainverse(varpathelp, "\") & "rmo.hlp", HelpNavigator.KeywordIndex)

            ' Selected text from either box becomes the dialog filter. ordonnance is used when its
            ' background's OLE colour equals 14745599, otherwise ordo2; with no selection the
            ' filter is cleared.
            If ordonnance.SelectedText <> "" Or ordo2.SelectedText <> "" Then

                If ColorTranslator.ToOle(ordonnance.BackColor) = 14745599 Then
                    MDIForm1.CMDialog1Open.Filter = Trim(ordonnance.SelectedText)
                Else
                    MDIForm1.CMDialog1Open.Filter = Trim(ordo2.SelectedText)
                End If
            Else
                MDIForm1.CMDialog1Open.Filter = ""
            End If
            MDIForm1.CMDialog1Open.ShowHelp = True
        End If

    End Sub

    Private Sub Command3D1_ClickEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3D1.Click
        Dim novalue
        Dim rs As vdao.Recordset
        Dim texteRtf As String = ""
        Dim text As String = ""
        ' Formcorrection is hidden and tagged "ordonnance" before any check, including when the
        ' list is empty.
        Formcorrection.Hide()

        Formcorrection.Tag = "ordonnance"

        If Combodateordo.Items.Count = 0 Then
            Exit Sub
        End If

        Dim idord As Integer
        ' With no selection the first entry (index 0) is used; idord is reapplied to the combo
        ' after the dialog closes.
        If Combodateordo.SelectedIndex = -1 Then
            Formcorrection.panelformat.Tag = arrayidentordo(0)
            idord = 0
        Else
            Formcorrection.panelformat.Tag = arrayidentordo(Combodateordo.SelectedIndex)
            idord = Combodateordo.SelectedIndex
        End If

        ' Same structured check as the renewal: an S_Ordo row routes editing to Os instead of
        ' Formcorrection.
        rs = mydb.OpenRecordset("select * from S_Ordo where idordosimple = " & Val(arrayidentordo(idord)), vdao.RecordsetTypeEnum.dbOpenDynaset, dbOptions)
        If Not (rs.EOF) Then
            If GetPrivateProfileInt("ordo_struct", "ordo_struct", 0, Filenameini) = 1 Then
                ' An enabled BTenregistrer means unsaved work, so loading a structured
                ' prescription is refused until it is saved or cancelled.
                If BTenregistrer.Enabled = True Then
                    MsgBox("Vous devez enregistrer ou annuler l'ordonnance en cours " & vbCrLf & "avant de pouvoir modifier cette ordonnance.", vbInformation)
                Else
                    If Not Os.Visible Then
                        _Imagetab_4_Click(_Imagetab_4, New System.EventArgs())
                    End If
                    Os.IdOrdoStruct = rs.Fields("id").Value
                    Os.ChargerOrdonnance()
                    Os.Afficher()
                    Btannuler.Enabled = True

                    novalue = True
                End If
            Else
                MsgBox("Cette ordonnance a été générée en mode structurée, " & vbCrLf & "le mode structurée n'étant pas actif sur ce poste" & vbCrLf & "vous ne pouvez pas modifier cette ordonnance.", vbInformation)
            End If
            rs.Close()
        Else
            ' The S_Ordo recordset is closed before rs is reused for the ordonnance query keyed by
            ' panelformat.Tag.
            rs.Close()
            'appele la requete pour charger la formcorrection.
            rs = mydb.OpenRecordset("select * from ordonnance " & "where ordonnance.identordonnance = " & Val(Formcorrection.panelformat.Tag), vdao.RecordsetTypeEnum.dbOpenSnapshot, dbOptions)
            Formcorrection.motif.Visible = False

            'Charge la formcorrection s'il ya une ordonnance a modifiée
            If Not (rs.BOF And rs.EOF) Then
                ' motif is hidden, so text1 moves up and grows by motif's height to take its
                ' place.
                Formcorrection.text1.Top = Formcorrection.motif.Top + 1
                Formcorrection.text1.Height = Formcorrection.text1.Height + Formcorrection.motif.Height

                ' A null texte2 gives a single area, text1, and collapses column 0. Otherwise
                ' Text2 and Text3 get the two zones and column 1 is collapsed.
                If IsDBNull(rs.Fields("texte2").Value) Then
                    Formcorrection.Text3.Visible = False
                    Formcorrection.Text2.Visible = False
                    Formcorrection.text1.Visible = True
                    Formcorrection.TLP1.ColumnStyles(0).Width = 0
                    texteRtf = ""
                    text = ""
                    If Not IsDBNull(rs.Fields("Rtf").Value) Then
                        texteRtf = rs.Fields("Rtf").Value
                    End If
                    If Not IsDBNull(rs.Fields("Texte").Value) Then
                        text = rs.Fields("Texte").Value
                    End If
                    If IsDBNull(rs.Fields("Datemaj").Value) Then
                        texteRtf = ""
                    End If
                    Call add_richtextbox(Formcorrection.text1, texteRtf, text, True, 0, 0)
                    ' Tag keeps the RTF as loaded, a snapshot of the starting content.
                    Formcorrection.text1.Tag = Formcorrection.text1.Rtf
                Else
                    Formcorrection.text1.Visible = False
                    Formcorrection.Text2.Visible = True
                    Formcorrection.Text3.Visible = True
                    Formcorrection.TLP1.ColumnStyles(1).Width = 0
                    texteRtf = ""
                    text = ""
                    If Not IsDBNull(rs.Fields("Rtf").Value) Then
                        texteRtf = rs.Fields("Rtf").Value
                    End If
                    If Not IsDBNull(rs.Fields("Texte").Value) Then
                        text = rs.Fields("Texte").Value
                    End If
                    If IsDBNull(rs.Fields("Datemaj").Value) Then
                        texteRtf = ""
                    End If
                    Call add_richtextbox(Formcorrection.Text2, texteRtf, text, True, 0, 0)
                    Formcorrection.Text2.Tag = Formcorrection.Text2.Rtf
                    texteRtf = ""
                    text = ""
                    If Not IsDBNull(rs.Fields("rtf2").Value) Then
                        texteRtf = rs.Fields("rtf2").Value
                    End If
                    If Not IsDBNull(rs.Fields("texte2").Value) Then
                        text = rs.Fields("texte2").Value
                    End If
                    If IsDBNull(rs.Fields("Datemaj").Value) Then
                        texteRtf = ""
                    End If
                    Call add_richtextbox(Formcorrection.Text3, texteRtf, text, True, 0, 0)
                    Formcorrection.Text3.Tag = Formcorrection.Text3.Rtf

                End If


            End If
            rs.Close()
            'Charge le titre correspondant à "Modification de l'"
            Formcorrection.Text = FlashScreen.ChargerRessource(192) & Combodateordo.Text


            'Appel a la fonction de l'ordinateur de couleur.
            Call ColorZoneSaisie(Formcorrection, "ordonnance", "")

            'Desactive les boutons <<Annuler les modifs>> et <<Enregistrer les modifs>> de la Formcorrection.
            Formcorrection.BTannulexam.Enabled = False
            ' Both buttons start disabled, so nothing can be saved or undone until the text
            ' changes.
            Formcorrection.BTenregistrexam.Enabled = False

            'Affiche la Formcorrection contenant la zone d'ordonnance.
            Formcorrection.ShowDialog()
            ' Once the modal dialog closes, the list is rebuilt and the selection set back to
            ' idord.
            Call comboordoprecedente()

            Combodateordo.SelectedIndex = idord

        End If

    End Sub

	Private Sub Command3D3_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Command3d3.MouseUp
		' Stepping back from index 0 gives -1, which clears the selection.
		If Combodateordo.SelectedIndex > -1 Then
			Combodateordo.SelectedIndex = Combodateordo.SelectedIndex - 1
		End If
	End Sub
	Private Sub Command3D4_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Command3d4.MouseUp
		Try
			' Stepping past the last item throws; the exception is swallowed, so the selection
			' stays on the last entry. From -1 this selects the first item.
			Combodateordo.SelectedIndex = Combodateordo.SelectedIndex + 1
		Catch ex As System.Exception
		End Try
	End Sub
End Class
