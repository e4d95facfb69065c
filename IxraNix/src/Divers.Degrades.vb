' Paints a configurable gradient background on the program's forms and provides a few shared form
' helpers: filling the consultation combo box, opening links clicked in a rich text box, showing
' the table-update dialog and appending to a log file. ctrl_degrade maps a form's name to a
' settings slot and reads the direction and both colors from the INI file named by Filenameini. It
' then hands them to form_degrade, which draws a bitmap and passes it to RemplacerImageFond to
' become the background. The routines share module-level state such as varchive, g_degrade, Msg,
' mydb, identgene and varconsultant.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Module Divers
    'Tracé d'un Degrade lin‚aire
    '-------------------------------
    '-------------------------------
    Public Sub ctrl_degrade(ByRef l_form As System.Windows.Forms.Form)
        Dim Lettre As Integer
        Dim VributDegrade As Integer
        ' Each slot number from 1 to 11 is shared by two form names and picks which "actifN",
        ' "coldN" and "colaN" keys are read. Any other form name leaves the form unchanged.
        Select Case VB.LCase(l_form.Name)
            Case "mdiform1"
                Lettre = 1
            Case "fisiform"
                Lettre = 1
            Case "form2"
                ' In portable mode (varchive) these forms get no gradient.
                If varchive Then Exit Sub
                Lettre = 2
            Case "dossier"
                If varchive Then Exit Sub
                Lettre = 2
            Case "form3"
                Lettre = 3
            Case "consultation"
                Lettre = 3
            Case "bio_form"
                Lettre = 4
            Case "biologie"
                Lettre = 4
            Case "form4ord"
                Lettre = 5
            Case "ordonnance"
                Lettre = 5
            Case "form5cer"
                Lettre = 6
            Case "certificat"
                Lettre = 6
            Case "form7cou"
                Lettre = 7
            Case "courrier"
                Lettre = 7
            Case "form8cro"
                Lettre = 8
            Case "cro"
                Lettre = 8
            Case "form6cor"
                Lettre = 9
            Case "correspondance"
                Lettre = 9
            Case "formcptabilisation"
                Lettre = 10
            Case "comptabilisation"
                Lettre = 10
            Case "formflash"
                Lettre = 11
            Case "ficheflash"
                Lettre = 11
            Case Else
                Exit Sub
        End Select
        'si c'est un form enfant du MDI Form et que l'on est mode portable on sort de la routine
        If (VB.LCase(l_form.Name) <> "mdiform1") And (varchive) Then
            Exit Sub
        End If


        ' Reads the direction for this slot. For example, a form named "Ordonnance" gives slot 5,
        ' so key "actif5" is read. A missing key yields 0.
        VributDegrade = GetPrivateProfileInt("degrade", "actif" & CStr(Lettre), 0, Filenameini)

        ' Only 1 to 4 are directions that form_degrade handles, so 0 (key absent) or any other
        ' value leaves the form as it is.
        If VributDegrade < 1 Or VributDegrade > 4 Then Exit Sub

        'pour tracer le degrade sur la client rectangle
        If l_form.Name = "Fisiform" Then
            l_form.Top = 0
            l_form.Left = 0
            l_form.Height = MDIForm1.ClientRectangle.Height
            l_form.Width = MDIForm1.ClientRectangle.Width
        End If

        Dim l_sens As Integer
        Dim Vcolor1 As String
        Dim Vcolor2 As String
        Dim Vpas As Integer

        ' The direction is saved here because VributDegrade is reused just below to hold the
        ' string lengths returned by the API.
        l_sens = VributDegrade

        ' The API writes into a buffer of 255 spaces and returns the number of characters copied,
        ' which Left then keeps. The default is the RGB color value written as decimal text, so
        ' CInt can turn it back into an OLE color.
        Vcolor1 = Space(255)
        VributDegrade = GetPrivateProfileString("degrade", "cold" & CStr(Lettre), CStr(RGB(255, 255, 192)), Vcolor1, 255, Filenameini)
        Vcolor1 = Left(Vcolor1, VributDegrade)

        Vcolor2 = Space(255)
        VributDegrade = GetPrivateProfileString("degrade", "cola" & CStr(Lettre), CStr(RGB(192, 255, 192)), Vcolor2, 255, Filenameini)
        Vcolor2 = Left(Vcolor2, VributDegrade)

        Vpas = GetPrivateProfileInt("degrade", "pas", 30, Filenameini)

        ' The first color is also set as BackColor, so any area not covered by the gradient bitmap
        ' shows the start color.
        l_form.BackColor = System.Drawing.ColorTranslator.FromOle(CInt(Vcolor1))

        form_degrade(l_form, ColorTranslator.FromOle(CInt(Vcolor1)), ColorTranslator.FromOle(CInt(Vcolor2)), l_sens, Vpas)

        Exit Sub
        'Maj : 08.11.2006
        ':::::::::::::::::::::::

    End Sub
    ''' <summary>
    ''' The form is hidden first because ShowDialog cannot be called on a form that is already
    ''' visible. The database path and table name reach the dialog only through its two labels.
    ''' </summary>
    Public Sub load_FormMajTable(ByVal lpathdb As String, ByVal ltablename As String, ByVal ltitre As String)
        FormMajTable.Hide()
        FormMajTable.Label_lpathdb.Text = lpathdb
        FormMajTable.Label_ltablename.Text = ltablename
        FormMajTable.Text = ltitre
        FormMajTable.ShowDialog()
    End Sub
    Public Sub loadcomboMSG(ByRef v_combo As System.Windows.Forms.ComboBox)
        'Maj : 29.05.2007
        ':::::::::::::::::::::
        On Error GoTo Error_Handler
        ' i is never read.
        Dim i As Integer
        i = -1
        'Rafraichir la combo des consultations

        v_combo.Visible = False
        v_combo.Items.Clear()
        v_combo.Items.Add(FlashScreen.ChargerRessource(389, "", "", "", "", ""))
        v_combo.SelectedItem = 0
        ' Two INI flags choose the query. If "queconsultant" is 0, every consultation of patient
        ' identgene is listed. Otherwise, only varconsultant's consultations are listed, plus
        ' those with a null or empty consultant when "sansconsultant" is non-zero. In every case
        ' the newest date comes first, with ties ordered by descending id.
        If GetPrivateProfileInt("consultation", "queconsultant", 0, Filenameini) = 0 Then
            'afficher toutes les consultations meme ceux qui n'ont pas de motif
            Msg = "select * from consultation where consultation.identifiant = " & identgene & " order by consultation.date DESC, consultation.identconsultation DESC   "
        Else
            '26/03/2008
            If GetPrivateProfileInt("consultation", "sansconsultant", 0, Filenameini) = 0 Then
                ' Double quotes inside the consultant name are doubled so that the name stays
                ' inside the quoted SQL literal.
                Msg = "select * from consultation where consultation.identifiant = " & identgene & " and consultation.consultant = """ & Replace(varconsultant, """", """""") & """ order by consultation.date DESC,consultation.identconsultation DESC  "
            Else
                Msg = "select * from consultation where consultation.identifiant = " & identgene & " and (consultation.consultant = """ & Replace(varconsultant, """", """""") & """ or consultation.consultant Is Null or consultation.consultant=""""" & ") order by consultation.date  DESC,consultation.identconsultation DESC  "
            End If
        End If


        Dim RsCons As DAO.Recordset = Nothing
        RsCons = mydb.OpenRecordset(Msg, DAO.RecordsetTypeEnum.dbOpenSnapshot, dbOptions)
        While RsCons.EOF = False
            ' Each row becomes an entry such as "12 ) Consutation du <date> <motif>". The motif
            ' part is dropped when the field is null.
            If Not IsDBNull(RsCons.Fields("motif").Value) Then
                v_combo.Items.Add(Trim(RsCons.Fields("Identconsultation").Value) & " ) " & "Consutation du " & Trim(RsCons.Fields("Date").Value) & " " & Trim(RsCons.Fields("motif").Value))
            Else
                v_combo.Items.Add(Trim(RsCons.Fields("Identconsultation").Value) & " ) " & "Consutation du " & Trim(RsCons.Fields("Date").Value))
            End If
            RsCons.MoveNext()
        End While
        RsCons.Close()
        RsCons = Nothing
        v_combo.SelectedIndex = 0

        v_combo.Visible = True

        Exit Sub
' On any failure, an open recordset is closed and the combo is shown but disabled, so its partial
' contents cannot be picked.
Error_Handler:
        If Not RsCons Is Nothing Then RsCons.Close()
        v_combo.Visible = True
        v_combo.Enabled = False
    End Sub
    ''' <summary>
    ''' IsLink decides what lies under point (x, y). The branches are tried in order: file, web
    ''' link, e-mail, e-prescription. Anything else returns without action. rc keeps its initial 0
    ''' if ShellExecute throws, so that case reaches the Case 0 message.
    ''' </summary>
    Public Sub loadRTFLink(ByVal x As Long, ByVal y As Single, ByRef RtfBox As System.Windows.Forms.RichTextBox)
        Dim rc As Short
        Dim myFunction As ResultConstant
        myFunction = IsLink(x, y, RtfBox)
        If myFunction.EstUnFichier = True Then 'Si c'est un lien vers un fichier
            Try
                ' The window handle is the owner for any error dialogs, and "C:\" is passed as the
                ' working directory.
                rc = ShellExecute(RtfBox.Handle.ToInt32, Nothing, myFunction.URL, Nothing, "C:\", SW_SHOWNORMAL)
            Catch ex As Exception

            End Try
            ' A result of 31 or less counts as failure here. The file is then retried with
            ' VB.Shell in a normal window.
            If rc <= 31 Then
            Try

                ' 32 is set only once Shell has started the file, so a Shell call that throws
                ' keeps the ShellExecute error code, which is reported below.
                VB.Shell(myFunction.URL, 1)
                rc = 32
            Catch ex As Exception
            End Try
            End If
        ElseIf myFunction.EstUnLiens = True And myFunction.Email = False Then 'c'est un liens internet
            Try

                rc = ShellExecute(RtfBox.Handle.ToInt32, Nothing, myFunction.URL, Nothing, "C:\", SW_SHOWNORMAL)
            Catch ex As Exception

            End Try
        ElseIf myFunction.EstUnLiens = True And myFunction.Email = True Then 'c'est un email
            Try
                ' The address is prefixed with "mailto:" so that the shell hands it to the default
                ' mail program.
                rc = ShellExecute(RtfBox.Handle.ToInt32, Nothing, "mailto:" & myFunction.URL, Nothing, "C:\", SW_SHOWNORMAL)
            Catch ex As Exception
            End Try
        ElseIf myFunction.Eprescription = True Then
            'c'est une E-prescription connectée donc je l'ouvre
            Mod_Ordo.visu_Epresc(myFunction.URL, Form2.nom.Text, Form2.Prenom.Text)
            Exit Sub
        Else
            Exit Sub
        End If
        ' Codes not listed below fail silently. Codes 3, 5, 6, 12 and 13 also set vexitloop to -1
        ' for callers that test it.
        If rc > 31 Then
            Exit Sub
        Else
            Select Case rc
                Case 0
                    MsgBox("Erreur lors du shell de " & myFunction.URL & " !" & vbCrLf & "Mémoire saturée.", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Attention  Erreur n° " & CStr(rc))
                Case 2
                    MsgBox("Erreur lors du shell de " & myFunction.URL & " !" & vbCrLf & "Fichier exécutable non trouvé." & vbCrLf & "Vérifier si ce logiciel est bien installé.", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Attention  Erreur n° " & CStr(rc))
                Case 3
                    MsgBox("Erreur lors du shell de " & myFunction.URL & " !" & vbCrLf & "Chemin invalide", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Attention  Erreur n° " & CStr(rc))
                    vexitloop = -1
                Case 5, 6, 12, 13
                    MsgBox("Erreur lors du shell de " & myFunction.URL & " !", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Attention  Erreur n° " & CStr(rc))
                    vexitloop = -1
                Case 8, 14
                    MsgBox("Erreur lors du shell de " & myFunction.URL & " !" & vbCrLf & "Le fichier exécutable est inconnu.", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Attention  Erreur n° " & CStr(rc))
                Case 10, 15
                    MsgBox("Erreur lors du shell de " & myFunction.URL & " !" & vbCrLf & "Mauvaise version de windows ", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Attention  Erreur n° " & CStr(rc))
                Case 11
                    MsgBox("Erreur lors du shell de " & myFunction.URL & " !" & vbCrLf & "Le fichier exécutable est invalide.", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Attention  Erreur n° " & CStr(rc))
                Case 16
                    MsgBox("Erreur lors du shell de " & myFunction.URL & " !" & vbCrLf & "Le fichier exécutable est déjà ouvert.", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Attention  Erreur n° " & CStr(rc))
                Case 19
                    MsgBox("Erreur lors du shell de " & myFunction.URL & " !" & vbCrLf & "Le fichier exécutable est compressé.", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Attention  Erreur n° " & CStr(rc))
                Case 20
                    MsgBox("Erreur lors du shell de " & myFunction.URL & " !" & vbCrLf & "DLL invalide.", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Attention  Erreur n° " & CStr(rc))
                Case 21
                    MsgBox("Erreur lors du shell de " & myFunction.URL & " !" & vbCrLf & "Cette application fonctionne sous MS.Windows 32 bit.", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Attention  Erreur n° " & CStr(rc))
                Case 31
                    MsgBox("Erreur lors du shell de " & myFunction.URL & " !" & vbCrLf & "Fichier exécutable non trouvé.", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Attention  Erreur n° " & CStr(rc))
            End Select
        End If


    End Sub

    ''' <summary>
    ''' The bitmap matches the client size, while the brush runs from the form's outer edges. For
    ''' example, with direction 2 on a form 800 wide, l_color1 sits at x = 0 and l_color2 at x =
    ''' 800. l_form is late-bound, so any object with these members is accepted.
    ''' </summary>
    Public Sub form_degrade(ByRef l_form As Object, ByVal l_color1 As Color, ByVal l_color2 As Color, ByVal l_sens As Integer, ByVal l_pas As Integer) ' l_sens 1=vert 2 horz 3 diag1 4 diag2 l_pas 0 a 100)
        Dim width As Integer
        Dim height As Integer
        Dim bmp As Bitmap
        Dim g As Graphics
        Dim b2 As System.Drawing.Drawing2D.LinearGradientBrush
        width = l_form.ClientSize.Width
        height = l_form.ClientSize.Height
        ' A zero width (for example, a minimized form) cannot make a bitmap, so the routine clears
        ' g_degrade and returns.
        If width = 0 Then
            g_degrade = False
            Exit Sub
        End If

        bmp = New Bitmap(width, height)
        g = Graphics.FromImage(bmp)


        ' Direction 4 runs from top-right to bottom-left, the mirror of direction 3. With any
        ' other value no brush is made and the blank bitmap still replaces the background.
        Select Case l_sens
            Case 1 ' VERT
                b2 = New System.Drawing.Drawing2D.LinearGradientBrush(New Point(0, 0), New Point(0, l_form.Height), l_color1, l_color2)
                g.FillRectangle(b2, l_form.ClientRectangle)
            Case 2 'HORZ
                b2 = New System.Drawing.Drawing2D.LinearGradientBrush(New Point(0, 0), New Point(l_form.Width, 0), l_color1, l_color2)
                g.FillRectangle(b2, l_form.ClientRectangle)
            Case 3 'DIAG1
                b2 = New System.Drawing.Drawing2D.LinearGradientBrush(New Point(0, 0), New Point(l_form.Width, l_form.Height), l_color1, l_color2)
                g.FillRectangle(b2, l_form.ClientRectangle)
            Case 4 'DIAG2
                b2 = New System.Drawing.Drawing2D.LinearGradientBrush(New Point(l_form.Width, 0), New Point(0, l_form.Height), l_color1, l_color2)
                g.FillRectangle(b2, l_form.ClientRectangle)
        End Select
        ' The Graphics object and brush are released before the bitmap is handed over. The bitmap
        ' itself becomes owned by the form as its background.
        g.Dispose()
        If Not b2 Is Nothing Then b2.Dispose()
        RemplacerImageFond(l_form, bmp)
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        ' g_degrade is cleared on both exit paths, and the cursor is reset to the default.
        g_degrade = False
    End Sub
    ''' <summary>
    ''' Puts the new background image on the control and disposes the image it replaces.
    ''' </summary>
    Friend Sub RemplacerImageFond(ByVal ctrl As System.Windows.Forms.Control, ByVal nouvelle As Image)
        Dim ancienne As Image = ctrl.BackgroundImage
        ' The new image is assigned before the old one is disposed, so the control never holds a
        ' disposed image.
        ctrl.BackgroundImage = nouvelle
        If ancienne IsNot Nothing Then ancienne.Dispose()
    End Sub
    Public Sub Log(Msg As String)
        ''======================================================
        'Objet: Fonction de mise en place d'un fichier log
        'Maj : 16.04.2009
        ':::::::::::::::::::::
        Dim fic As String
        ' The handler is empty, so any error while writing the log is ignored and never reaches
        ' the caller.
        On Error GoTo Erreur
        fic = My.Application.Info.DirectoryPath
        ' A backslash is added only when the folder path lacks one, so the file name is joined
        ' correctly either way.
        If Microsoft.VisualBasic.Right(fic, 1) <> "\" Then fic = fic & "\"
        fic = fic & "IxraNix.log"
        ' File number 1 is fixed. Each entry adds a line with the date, time and main window
        ' title, then the message, to IxraNix.log beside the program.
        FileOpen(1, fic, OpenMode.Append)
        PrintLine(1, Today & " " & VB.TimeOfDay & " : " & MDIForm1.Text)
        PrintLine(1, Msg)
        FileClose(1)
        Exit Sub
Erreur:
    End Sub
End Module
