' Validates, saves and persists settings for the consultation and prescription screens. The two
' control functions split a semicolon-separated type list held in a global string. They look up
' each newly added object by identifier in the objet table through the shared mydb connection, and
' warn the user with a resource message when the first listed type is absent. saveordostruct
' drives the Form4ord prescription object through an alert check and one save per call, branching
' on whether a simple prescription id is already set. SaveIniUti and savePA write into private
' profile (ini) files: the user ini path, and the heights of chosen rows of each form's TLP_Ante
' layout.
Option Strict Off
Option Explicit On

imports system.math

Imports VB = Microsoft.VisualBasic
Imports System.IO
imports DAO

Partial Module SaveDel

    ''' <summary>
    ''' Returns False when g_ObjetGOOD_c is empty, or when an object in arraynewobjetconsult (items
    ''' 1 to varnewobjetconsult) has a typeobjet equal to the tested token, type "S" excepted.
    ''' Otherwise it shows message 323 naming the token and returns True. Only the first non-empty
    ''' token is ever tested, because the loop always ends after it: with "A;B" and one new object
    ''' of type B, token A finds no match, the message names A and the result is True.
    ''' </summary>
    Public Function controlObjetGOODc() As Boolean
        Dim retour As Boolean
        Dim s As Object
        Dim i As Integer
        Dim chaine As String

        retour = False

        ' An empty list leaves the result False and runs no query.
        If g_ObjetGOOD_c = "" Then
        Else
            retour = True
            Dim sql As String : sql = ""
            Dim rsmax As Recordset
            Dim etatobjet As String : etatobjet = ""
            Dim typeobjet As String : typeobjet = ""

            ' A list made only of separators, such as ";", yields no non-empty token, so the
            ' function returns True without a message.
            For Each s In Split(g_ObjetGOOD_c, ";")
                If s <> "" Then
                    ' The array is read from index 1; a count of zero skips the queries and goes
                    ' straight to the message.
                    For i = 1 To varnewobjetconsult
                        chaine = ""
                        etatobjet = ""
                        typeobjet = ""
                        sql = "select * from objet where identobjet = " & arraynewobjetconsult(i)
                        rsmax = mydb.OpenRecordset(sql, RecordsetTypeEnum.dbOpenSnapshot, dbOptions)
                        ' BOF and EOF both true means no row has that identifier, so that object
                        ' is skipped.
                        If rsmax.BOF And rsmax.EOF Then
                        Else
                            ' Null columns leave the value as an empty string, which can never
                            ' equal a non-empty token.
                            If Not IsDBNull(rsmax.Fields("etatobjet").Value) Then
                                etatobjet = rsmax.Fields("etatobjet").Value
                            End If
                            If Not IsDBNull(rsmax.Fields("typeobjet").Value) Then
                                typeobjet = rsmax.Fields("typeobjet").Value
                            End If
                            ' Type "S" never matches, so a token "S" always ends in the message
                            ' and True. The recordset is closed here because the early exit skips
                            ' the Close after this If.
                            If s = typeobjet And typeobjet <> "S" Then
                                retour = False
                                rsmax.Close()
                                Exit Function
                            End If
                        End If
                        rsmax.Close()
                    Next i
                    ' retour can only still be True here, since the one place that clears it also
                    ' leaves the function.
                    If retour = True Then
                        g_MSG_titre = FlashScreen.ChargerRessource(103, "", "", "", "", "")
                        g_MSG1 = FlashScreen.ChargerRessource(323, s, "", "", "", "")
                        MsgBox(g_MSG1, MsgBoxStyle.OkOnly, g_MSG_titre)
                        Exit For
                    End If
                End If
            Next
        End If
        Return retour
    End Function

    ''' <summary>
    ''' Same test as controlObjetGOODc, applied to g_ObjetGOOD_o and to the new objects in
    ''' arraynewobjetordo (1 to varnewobjetordo), with the same message and the same
    ''' first-token-only behaviour.
    ''' </summary>
    Public Function controlObjetGOODo() As Boolean
        Dim s As Object
        Dim chaine As String
        Dim retour As Boolean

        retour = False

        If g_ObjetGOOD_o = "" Then
        Else
            retour = True
            Dim etatobjet As String
            Dim typeobjet As String
            Dim i As Integer
            Dim sql As String : sql = ""
            Dim rsmax As Recordset

            For Each s In Split(g_ObjetGOOD_o, ";")
                If s <> "" Then
                    For i = 1 To varnewobjetordo
                        chaine = ""
                        etatobjet = ""
                        typeobjet = ""
                        sql = "select * from objet where identobjet = " & arraynewobjetordo(i)
                        rsmax = mydb.OpenRecordset(sql, RecordsetTypeEnum.dbOpenSnapshot, dbOptions)
                        If rsmax.BOF And rsmax.EOF Then
                        Else
                            If Not IsDBNull(rsmax.Fields("etatobjet").Value) Then
                                etatobjet = rsmax.Fields("etatobjet").Value
                            End If
                            If Not IsDBNull(rsmax.Fields("typeobjet").Value) Then
                                typeobjet = rsmax.Fields("typeobjet").Value
                            End If
                            If s = typeobjet And typeobjet <> "S" Then
                                retour = False
                                rsmax.Close()
                                Exit Function
                            End If
                        End If
                        rsmax.Close()
                    Next i
                    If retour Then
                        g_MSG_titre = FlashScreen.ChargerRessource(103, "", "", "", "", "")
                        g_MSG1 = FlashScreen.ChargerRessource(323, s, "", "", "", "")
                        MsgBox(g_MSG1, MsgBoxStyle.OkOnly, g_MSG_titre)
                        Exit For
                    End If
                End If
            Next
        End If
        Return retour
    End Function

    ''' <summary>
    ''' Only updates fisim32.ini when that file already exists in the Windows directory; it never
    ''' creates it. Windows resolves the bare file name passed to WritePrivateProfileString in the
    ''' Windows directory, so the check and the write refer to the same file. The return value is
    ''' not checked.
    ''' </summary>
    Public Sub SaveIniUti()
        If File.Exists(Path.Combine(GetWindowsDir(), "fisim32.ini")) Then
            Dim retour = WritePrivateProfileString("path", "iniuti", Filenameini, "fisim32.ini")
        End If
    End Sub

    ''' <summary>
    ''' Saves the prescription open in Form4ord and returns whether the caller should treat it as
    ''' saved. Only the first save of the structured prescription (IdOrdoStruct 0) runs
    ''' VerifierOrdonnance and lets the user stop. l_ident is used only when no simple prescription
    ''' id is set yet.
    ''' </summary>
    Public Function saveordostruct(ByVal l_ident As Integer) As Boolean
        Dim retour As Boolean
        If Form4ord.Os.IdOrdoStruct = 0 Then
            '1ere fois enregistrement ordostruct
            If Form4ord.Os.VerifierOrdonnance(True, True) > 0 Then
                ' There are alarms
                Select Case MsgBox("Des alertes ont été détectées sur cette ordonnance." & vbCrLf & vbCrLf & "Voulez-vous vraiment l'enregistrer sans la corriger ?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2)
                    ' No is the default button, so pressing Enter returns False before anything is
                    ' written; Yes falls through to the save.
                    Case MsgBoxResult.No : Return False
                End Select
            End If
        End If
        ' si idordosimple=0 -> enregistrement de l'ordo rempli
        ' si idordosimple <> 0 -> 2ème enregistrement -> enregistrement d'une ordo vide POUR
        '   chaque element de l'ordostruct : UNE ORDONNANCE POUR CHAQUE 
        '   medic/protheses/intervent/sortie etc...
        If Form4ord.Os.IdOrdoSimple = 0 Then
            '1ère fois enregitstrements ordosimple (ordo rempli)
            Form4ord.Os.IdOrdoSimple = l_ident
            ' The id is assigned before saving, so EnregistrerOrdonnance runs with it set, and its
            ' result becomes the return value.
            retour = Form4ord.Os.EnregistrerOrdonnance(False, 0)

        Else
            ' 2ème fois et suivantes d'un objet de l'ordostruct (meds, etc) -> enregstrement d'un autre ordosimple (ordo vide)
            retour = Form4ord.Os.EnregistrerOrdonnance(False, 0)
            ' The Tag is set first, so it is already in place when BtAnnuler_Click runs to reset
            ' the form.
            Form4ord.BTenregistrer.Tag = "yes"
            Form4ord.BtAnnuler_Click(Nothing, New EventArgs)
            Form4ord.Tag = 0
            Form4ord.Timer_load_ico.Enabled = True
            Cursor.Current = Cursors.Default
            ' This path always returns False, whatever EnregistrerOrdonnance reported.
            retour = False

        End If

        Return retour
    End Function

    ''' <summary>
    ''' Saves the heights of chosen TLP_Ante rows for Form3 or Form4ord into Filenameini. myform is
    ''' used only for its Name; the rows are read from the named form's default instance. Any other
    ''' form name, or AnteStruct set to 1, writes nothing.
    ''' </summary>
    Public Sub savePA(ByRef myform As System.Windows.Forms.Form)

        Dim x As Integer
        x = 0
        Dim hauteur As Integer
        Dim retour As Short

        Dim w_value As Integer

        ' The default is 0 when the key is missing, so heights are saved unless the option is
        ' explicitly 1.
        w_value = GetPrivateProfileInt("option", "AnteStruct", 0, Filenameini)

        If w_value = 1 Then Exit Sub

        Select Case myform.Name
            Case "Form3"

                ' appnameini is not declared here, so the section name stays assigned after the
                ' sub returns.
                appnameini = "consultation"
                For Each itm As System.Windows.Forms.RowStyle In Form3.TLP_Ante.RowStyles

                    x = x + 1

                    ' x counts rows from 1, and only every third row starting at 2 is saved, as
                    ' keys ah0 to ah6: key index = (x - 2) / 3, so row 11 gives ah3. Rows past 20
                    ' are ignored, and a shorter table writes fewer keys.
                    Select Case x
                        Case = 2
                            ' RowStyle.Height is a Single; with Option Strict Off it is converted
                            ' implicitly to Integer, rounding halves to even, so 42.5 is stored as
                            ' 42.
                            hauteur = itm.Height
                            retour = WritePrivateProfileString(appnameini, "ah0", hauteur, Filenameini)


                        Case = 5
                            hauteur = itm.Height
                            retour = WritePrivateProfileString(appnameini, "ah1", hauteur, Filenameini)

                        Case = 8
                            hauteur = itm.Height
                            retour = WritePrivateProfileString(appnameini, "ah2", hauteur, Filenameini)

                        Case = 11
                            hauteur = itm.Height
                            retour = WritePrivateProfileString(appnameini, "ah3", hauteur, Filenameini)

                        Case = 14
                            hauteur = itm.Height
                            retour = WritePrivateProfileString(appnameini, "ah4", hauteur, Filenameini)

                        Case = 17
                            hauteur = itm.Height
                            retour = WritePrivateProfileString(appnameini, "ah5", hauteur, Filenameini)

                        Case = 20
                            hauteur = itm.Height
                            retour = WritePrivateProfileString(appnameini, "ah6", hauteur, Filenameini)
                    End Select
                Next

            Case "Form4ord"
                ' Same row selection and key names as Form3, under the ordonnance section.
                appnameini = "ordonnance"

                For Each itm As System.Windows.Forms.RowStyle In Form4ord.TLP_Ante.RowStyles


                    x = x + 1

                    Select Case x
                        Case = 2
                            hauteur = itm.Height
                            retour = WritePrivateProfileString(appnameini, "ah0", hauteur, Filenameini)


                        Case = 5
                            hauteur = itm.Height
                            retour = WritePrivateProfileString(appnameini, "ah1", hauteur, Filenameini)

                        Case = 8
                            hauteur = itm.Height
                            retour = WritePrivateProfileString(appnameini, "ah2", hauteur, Filenameini)

                        Case = 11
                            hauteur = itm.Height
                            retour = WritePrivateProfileString(appnameini, "ah3", hauteur, Filenameini)

                        Case = 14
                            hauteur = itm.Height
                            retour = WritePrivateProfileString(appnameini, "ah4", hauteur, Filenameini)

                        Case = 17
                            hauteur = itm.Height
                            retour = WritePrivateProfileString(appnameini, "ah5", hauteur, Filenameini)

                        Case = 20
                            hauteur = itm.Height
                            retour = WritePrivateProfileString(appnameini, "ah6", hauteur, Filenameini)
                    End Select
                Next

            Case Else
                Exit Sub
        End Select

    End Sub


End Module
