' Reads per-form appearance settings from the INI file named by Filenameini, using a section name,
' and applies them to Windows Forms. loadsize restores the window state, colours and password
' masking, and returns the stored colour string. ResizeWallpaper maps form names to INI section
' names, then applies a background image and its layout, or calls ctrl_degrade when no image is
' set. Both read shared globals such as varchive, and both return early or change values when it
' is True.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility

Partial Module Divers

    Public Function loadsize(ByRef myform As Form, ByVal appnameini As String) As String
        Dim l_Col_lib As String
        Dim size, sizes, result, gfx As Integer
        Dim myfont As String
        Dim tab As String = ""
        ' The stored integer becomes the window state, default 0. A minimized state is reset to
        ' Normal only while g_ger_resize is True.
        myform.WindowState = CShort(Trim(GetPrivateProfileInt(appnameini, "Windowstate", 0, Filenameini)))
        If myform.WindowState = FormWindowState.Minimized And g_ger_resize = True Then
            myform.WindowState = FormWindowState.Normal
        End If

        Dim b_resize As Boolean
        gfx = GetPrivateProfileInt(appnameini, "boldfont", 0, Filenameini)
        ' A stored boldfont of 0, or a True g_police_resize, leaves b_resize False, and col_lib is
        ' then skipped.
        If gfx = 0 Or g_police_resize Then
            b_resize = False
        Else
            b_resize = True
            col_lib(Color.Red, myform.Name, b_resize)
        End If
        ColorZoneSaisie(myform, appnameini, "")
        myfont = Space(255)
        ' The return value is the number of characters copied, which Left uses to drop the buffer
        ' padding. At most 12 characters are read.
        result = GetPrivateProfileString(appnameini, "color", "&H00FFFFC0", myfont, 12, Filenameini)
        myfont = Microsoft.VisualBasic.Left(myfont, result)
        If varchive = True Then
            myfont = CStr(12632256) '&H00C0C0C0
        End If
        l_Col_lib = myfont
        tab = Space(255)
        result = GetPrivateProfileString(appnameini, "pathimage", "aucun", tab, 250, Filenameini)
        tab = Microsoft.VisualBasic.Left(tab, result)
        If tab = "aucun" Or tab = "" Then 'si pas d'image
            If myform.Name = "MDIForm1" Then
                Try
                    ' Val parses the "&H" hex prefix. Any failure to convert or assign is silently
                    ' ignored.
                    MDIForm1.BackColor = ColorTranslator.FromOle(Val(myfont))
                Catch ex As Exception
                End Try
            End If
        Else
        End If
        If g_droitINS = False Then PasswordChar_control(myform, "*")
        myform.BackColor = ColorTranslation(myfont)
        ' The caller receives the colour string, including the archive override when varchive is
        ' True.
        Return l_Col_lib

    End Function
    Public Sub ResizeWallpaper(
        ByRef l_form As Form,
        ByVal l_appnameini As String)

        ' In archive mode the wallpaper is left untouched.
        If varchive = True Then Return
        Dim tab As String
        Dim i, numero As Integer
        Select Case l_appnameini
            Case "Form2"
            Case Else
        End Select
        ' Matching ignores case. For example, "Form4Ord" reads the "ordonnance" section, while
        ' unlisted names keep their original spelling.
        Select Case LCase(l_appnameini)
            Case "form2"
                l_appnameini = "dossier"
            Case "form3"
                l_appnameini = "consultation"
            Case "form4ord"
                l_appnameini = "ordonnance"
            Case "bio_form"
                l_appnameini = "biologie"
            Case "form5cer"
                l_appnameini = "certificat"
            Case "form6cor"
                l_appnameini = "correspondance"
            Case "form7cou"
                l_appnameini = "courrier"
            Case "form8cro"
                l_appnameini = "CRO"
            Case "formcptabilisation"
                l_appnameini = "comptabilisation"
            Case "formflash"
                l_appnameini = "ficheflash"
            Case Else
        End Select
        tab = Space(255)
        i = GetPrivateProfileString(l_appnameini, "pathimage", "aucun", tab, 255, Filenameini)
        tab = Microsoft.VisualBasic.Left(tab, i)
        If tab <> "aucun" Then
            ' A path without a backslash is treated as relative to varpathmod.
            If InStrRev(tab, "\") = 0 Then tab = varpathmod & tab
            If System.IO.File.Exists(tab) Then RemplacerImageFond(l_form, System.Drawing.Image.FromFile(tab))
            numero = GetPrivateProfileInt(l_appnameini, "typeimage", 0, Filenameini)
            ' The layout is set even when the image file is missing. For example, typeimage 7
            ' falls to Center.
            Select Case numero
                Case 0
                    l_form.BackgroundImageLayout = ImageLayout.None
                Case 1
                    l_form.BackgroundImageLayout = ImageLayout.Stretch
                Case 2
                    l_form.BackgroundImageLayout = ImageLayout.Tile
                Case 3
                    l_form.BackgroundImageLayout = ImageLayout.Center
                Case 4
                    l_form.BackgroundImageLayout = ImageLayout.Zoom
                Case Else
                    l_form.BackgroundImageLayout = ImageLayout.Center
            End Select
        Else
            ' When no image is configured, the gradient flag is cleared before ctrl_degrade is
            ' called.
            g_degrade = False
            ctrl_degrade(l_form)
        End If


    End Sub
    ''' <summary>
    ''' Hides the four status picture boxes on Form2.
    ''' </summary>
    Public Sub vide_ico_ins_dmp()
        Form2.PictureBox_VSMIn.Visible = False
        Form2.PictureBox_VSMOut.Visible = False
        Form2.PictureBox_INS.Visible = False
        Form2.PictureBox_DMP.Visible = False
    End Sub
End Module
