' Saves whichever form the user is working on in the MDI window, chosen by the global
' varformulaire, after asking for confirmation where that form needs it. Each branch loads its
' message texts by resource number through FlashScreen.ChargerRessource and reads the MsgBox
' result from the shared Response variable. Some branches then disable the toolbar "enregistrer"
' button. Branches that finish without leaving early fall through to a final patient date update
' through majdategene.
Imports System.Data.OleDb

Partial Module SaveDel

    '************************************************************************************************
    'Enregistrement des données dans logiticiel IxraNix
    '*************************************************************************************************

    Sub enregistrer()

        ' The wait cursor is set back to Default before every exit, including the early returns
        ' below.
        Cursor.Current = Cursors.WaitCursor

        ' With no child form open there is nothing to save, so the method logs the case and
        ' returns at once.
        If MDIForm1.MdiChildren.Length = 0 Then
            Log("Errreur Pas d'enfants pour la mdi")
            Cursor.Current = Cursors.Default
            Exit Sub
        End If

        'Enregistrement des données pour la fiche descriptive
        Select Case varformulaire

            Case "fichedescriptive", "Form2", "dossier"

                ' varenregistrer works as a guard: it is 1 only while savefichedescriptive runs. A
                ' call that arrives during that time skips the save and goes to the log branch.
                If varenregistrer = 0 Then
                    ' The question is asked only when vmsgsave is set or the cancel button is
                    ' tagged "yes". Otherwise Response is forced to 6 (Yes), so the record is
                    ' saved without a prompt.
                    If vmsgsave = True Then Msg = "yes"
                    If Form2.BTannuler.Tag = "yes" Then Msg = "yes"
                    If Msg = "yes" Then
                        Msg = ""
                        Form2.BTannuler.Tag = ""
                        ' varnouveau chooses the text: 126 when it is 0, and 266 for any other
                        ' value. The style is the same for both.
                        If varnouveau = 0 Then
                            g_MSG_titre = FlashScreen.ChargerRessource(125)
                            g_MSG1 = FlashScreen.ChargerRessource(126)
                            ' Style 51 is 3 (Yes/No/Cancel) plus 48 (exclamation icon). The result
                            ' is 6 for Yes, 7 for No and 2 for Cancel.
                            DgDef = 51
                            Response = MsgBox(g_MSG1, DgDef, g_MSG_titre)
                        Else
                            g_MSG_titre = FlashScreen.ChargerRessource(125)
                            g_MSG1 = FlashScreen.ChargerRessource(266)
                            DgDef = 51
                            Response = MsgBox(g_MSG1, DgDef, g_MSG_titre)
                        End If
                    Else
                        Response = 6
                    End If

                    'NON GOSUB AnnulerModif
                    If Response = 2 Then
                        Log("Cancel enregistrement")
                        ' The "cancel" tag records on the button that the user stopped the save.
                        Form2.BTannuler.Tag = "cancel"
                        Cursor.Current = Cursors.Default
                        Exit Sub
                    End If

                    'oui
                    If Response = 6 Then
                        varenregistrer = 1
                        savefichedescriptive()
                        varenregistrer = 0
                        Form2.l_saved = True
                        If g_INSI Then
                            If DMP.dmp.dateINSValide(identgene) Then

                            End If
                        End If
                    End If

                    If Response = 7 Then
                    End If

                    Form2.BTannuler.Focus()
                    Cursor.Current = Cursors.Default
                    ' This branch always returns here, so a descriptive-sheet save never reaches
                    ' the majdategene step at the end.
                    Exit Sub

                Else
                    Log("enregistrer <> 0")
                End If

                'Enregistrement des données pour la fiche consult
            Case "consultation", "Form3"
                g_MSG_titre = FlashScreen.ChargerRessource(125)
                g_MSG1 = FlashScreen.ChargerRessource(259)
                g_MSG2 = FlashScreen.ChargerRessource(264, g_MSG1)
                ' Style 49 is 1 (OK/Cancel) plus 48. Only OK, which returns 1, starts
                ' saveconsultation.
                DgDef = 49
                Response = MsgBox(g_MSG2, DgDef, g_MSG_titre)
                If Response = 1 Then
                    saveconsultation()
                End If
                Cursor.Current = Cursors.Default


                'Enregistrement des données pour la fiche ordonnance
            Case "ordonnance", "Form4ord"

                g_MSG_titre = FlashScreen.ChargerRessource(125)
                g_MSG1 = FlashScreen.ChargerRessource(268)
                g_MSG2 = FlashScreen.ChargerRessource(267, g_MSG1)
                ' Style 52 is 4 (Yes/No) plus 48. Only Yes, which returns 6, saves the
                ' prescription and disables the save button.
                DgDef = 52
                Response = MsgBox(g_MSG2, DgDef, g_MSG_titre)
                If Response = 6 Then
                    saveordonnance()
                    TSB_Button_enabled(MDIForm1.ToolStrip1, "enregistrer", False)
                End If
                Cursor.Current = Cursors.Default

                'Enregistrement des données pour la fiche correspondance
            Case "correspondance", "Form6cor"

            Case "courrier", "Form7cou"
                g_MSG_titre = FlashScreen.ChargerRessource(125)
                g_MSG1 = FlashScreen.ChargerRessource(218)
                g_MSG2 = FlashScreen.ChargerRessource(265, g_MSG1)
                DgDef = 49
                Response = MsgBox(g_MSG2, DgDef, g_MSG_titre)
                If Response = 1 Then
                    ' The save is done by clicking the letter form's send button in code.
                    Form7cou.BTenvoyer.PerformClick()
                    TSB_Button_enabled(MDIForm1.ToolStrip1, "enregistrer", False)
                End If
                Cursor.Current = Cursors.Default

                'Enregistrement des données pour la fiche comptabilisation
            Case "comptabilisation", "Formcptabilisation"
                If vmsgsave = True Then
                    g_MSG_titre = FlashScreen.ChargerRessource(125)
                    g_MSG1 = ""
                    g_MSG2 = FlashScreen.ChargerRessource(269, g_MSG1)
                    g_MSG2 = g_MSG2 & g_MSG1
                    g_MSG3 = FlashScreen.ChargerRessource(264, g_MSG2)
                    DgDef = 49
                    Response = MsgBox(g_MSG3, DgDef, g_MSG_titre)
                Else
                    ' When vmsgsave is not set there is no prompt, and Response = 1 makes the
                    ' branch act as if OK was pressed.
                    Response = 1
                End If

                If Response = 1 Then
                    If g_ag2035 = True Then
                        ' When g_ag2035 is set, a False result from savag2035 stops everything,
                        ' including the refresh steps below.
                        If savag2035() = False Then
                            Cursor.Current = Cursors.Default
                            Exit Sub
                        End If
                    Else
                        ' When Command3D2 is hidden, the save is refused with a critical message
                        ' and the method returns.
                        If Formcptabilisation.Command3D2.Visible = False Then
                            g_MSG1 = FlashScreen.ChargerRessource(270)
                            g_MSG2 = FlashScreen.ChargerRessource(221, g_export, g_MSG1)
                            g_MSG3 = FlashScreen.ChargerRessource(103, g_export, g_MSG1)
                            Cursor.Current = Cursors.Default
                            MsgBox(g_MSG2, vbCritical, g_MSG1)
                            Exit Sub
                        Else
                            savecomptabilisation()
                        End If
                    End If

                    TSB_Button_enabled(MDIForm1.ToolStrip1, "enregistrer", False)
                    Formcptabilisation.Label3.Text = ""
                    Formcptabilisation.Label17.Text = ""
                    Formcptabilisation.Label3.Visible = False
                    Formcptabilisation.Label17.Visible = False

                    'lancer un rafraichissement de la page pour mettre les solde du patient à jour.
                    Formcptabilisation.Text8.Text = 0
                    ' Both date fields are reset to today as text in dd/MM/yyyy form, for example
                    ' 05/03/2024.
                    Formcptabilisation.Text10.Value = Format(Now, "dd/MM/yyyy")
                    Formcptabilisation.text2.Value = Format(Now, "dd/MM/yyyy")
                End If

                ' This recalculation runs whatever the user answered, so the displayed balances
                ' are refreshed even when nothing was saved.
                calculpassifcompta(Formcptabilisation.Option_f_e(1).Visible)
                Formcptabilisation.Activate()

                Cursor.Current = Cursors.Default

        End Select

        ' Errors from majdategene are caught and ignored, so a failed date update does not undo or
        ' report on the save that just ran.
        If MDIForm1.ActiveMdiChild.Name <> "Form2" Then
            Try
                majdategene(identgene)
            Catch ex As Exception

            End Try
        End If

        Cursor.Current = Cursors.Default

    End Sub

End Module
