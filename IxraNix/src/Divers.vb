' Applies a colour scheme read from an INI file to a Windows Forms form and its controls.
' ColorZoneSaisie first reads the scheme's colours, or swaps in a fixed palette in archive mode.
' For four known form names it then walks the form's top-level controls, handing the children of
' panels to ColorZoneSaisie_Into. Finally it styles hard-coded controls, chosen by the INI section
' name and, for some sections, by the form's name. Several of those assignments copy colours from
' other controls or from MDIForm1, so the result depends on what those hold when the call is made.
' Any run-time error skips only the failing statement.
Partial Module Divers
    ''' <summary>
    ''' appnameini does two jobs: it names the INI section the first four colours are read from, and
    ''' it chooses the per-form branch further down. myform drives both the control walk and the
    ''' name-based dispatch inside the consultation/ordonnance and mdiform branches.
    ''' </summary>
    Public Sub ColorZoneSaisie(ByRef myform As Form, ByVal appnameini As String, Optional ByVal FileIni As String = "")

        Dim FichierIni, s As String, myctrl As Control

        ' FileIni is optional. When it is left empty, the module-level Filenameini is used as the
        ' INI path.
        If FileIni <> "" Then
            FichierIni = FileIni
        Else
            FichierIni = Filenameini
        End If

        Dim nbchar As Integer, [cchar] As Integer, key As String, i As Integer, j As Integer
        Dim Bcolor1 As Color
        Dim fontcolor, Res_Fcolor, Res_Bcolor As Color
        Dim BtColor, ZsaisieBcolor, ZsaisieFcolor, cshape As Color
        '=== Récupération de la couleur dans le fichier Ini
        key = Space(16)
        s = ""
        Dim zsaisiepicture As New PictureBox
        ' The handler is active from here to the end. Before this point only local set-up runs.
        On Error GoTo ErrorHandler
        ' The call returns the number of characters it copied. If the section or key is missing,
        ' the default string is copied instead and its length is returned. Left then drops the
        ' trailing padding: a 10-character value leaves key at exactly those 10 characters.
        [cchar] = GetPrivateProfileString(appnameini, "colorzs", "&HFFFFFFFF", key, 16, FichierIni)
        key = Left(key, [cchar])
        ' If ColorTranslation raises an error, the handler skips this assignment and ZsaisieBcolor
        ' keeps the default Color value, whose G component is 0. The test further down then leaves
        ' the back colours of input controls unchanged.
        ZsaisieBcolor = ColorTranslation(key)
        key = Space(16)
        Dim FCchar As Integer
        ' colorfontzs is the text colour of input controls. It is used with colorzs wherever a
        ' control is treated as an input zone.
        FCchar = GetPrivateProfileString(appnameini, "colorfontzs", "&H00000000", key, 16, FichierIni)
        key = Left(key, FCchar)
        ZsaisieFcolor = ColorTranslation(key)
        key = Space(16)
        ' The color key gives Bcolor1, the general background. It is applied to ListTab,
        ' Formcorrection, the main mdiform form and Formparam.Label1.
        [cchar] = GetPrivateProfileString(appnameini, "color", "&HFFFFFFFF", key, 16, FichierIni)
        key = Left(key, [cchar])
        Bcolor1 = ColorTranslation(key)

        key = Space(16)
        ' colorfont gives fontcolor, the caption colour. It is used for labels, panel captions,
        ' check boxes and the thin controls drawn as rule lines.
        FCchar = GetPrivateProfileString(appnameini, "colorfont", "&H00000000", key, 16, FichierIni)
        key = Left(key, FCchar)
        fontcolor = ColorTranslation(key)
        Dim txtstyle As Boolean
        ' When vstyletext is set, input controls found by the walk have their Bold flag toggled.
        txtstyle = vstyletext
        key = Space(16)
        ' colorUser1 and colorUser2 are always read from the mdiform section, whatever appnameini
        ' is, so every caller shares them. BtColor becomes the background of several dialogs, and
        ' Res_Bcolor the background of their panels and labels.
        FCchar = GetPrivateProfileString("mdiform", "colorUser1", "&H00E6DDC1&", key, 16, FichierIni)
        key = Left(key, FCchar)
        BtColor = ColorTranslation(key)
        key = Space(16)
        FCchar = GetPrivateProfileString("mdiform", "colorUser2", "&H00CEBC86&", key, 16, FichierIni)
        key = Left(key, FCchar)

        Res_Bcolor = ColorTranslation(key)

        ' In archive mode the whole palette read above is replaced by fixed colours. The INI
        ' values then have no effect on any later assignment.
        If varchive Then
            Res_Bcolor = Color.Lavender
            ZsaisieFcolor = Color.Black
            Bcolor1 = Color.Black
            fontcolor = Color.Red
            ZsaisieBcolor = Color.Lavender
            BtColor = Color.Goldenrod
        End If

        ' The count is taken once, before the loop, and only the form's top-level Controls
        ' collection is walked. When it is 0 the loop body never runs.
        nbchar = myform.Controls.Count

        '--- recherche et mise en couleur du proprietaire de la zone de saisies
        Select Case myform.Name
            ' Only these four form names get the generic walk. Every other form is styled solely
            ' by the hard-coded branches of the next Select.
            Case "Formparamprop", "TVS_Form2", "TVS_Form5", "TVS_Form6"
                For j = 0 To nbchar - 1
                    ' The direct children of a Panel or TableLayoutPanel are passed to
                    ' ColorZoneSaisie_Into with the palette. cchar is reused as the index because
                    ' the character count is no longer needed. The container itself then continues
                    ' to the next If and, not being an input type, lands in its Else branch.
                    If TypeOf myform.Controls(j) Is Panel Or TypeOf myform.Controls(j) Is TableLayoutPanel Then
                        For [cchar] = 0 To myform.Controls(j).Controls.Count - 1
                            ColorZoneSaisie_Into(myform.Controls(j).Controls([cchar]), ZsaisieBcolor, ZsaisieFcolor, fontcolor, Res_Bcolor, txtstyle)
                        Next [cchar]
                    End If
                    If TypeOf myform.Controls(j) Is TextBox Or TypeOf myform.Controls(j) Is ListBox Or
                       TypeOf myform.Controls(j) Is ListView Or TypeOf myform.Controls(j) Is TreeView Or TypeOf myform.Controls(j) Is RichTextBox Or TypeOf myform.Controls(j) Is ComboBox Then
                        ' The back colour is applied only when its green component is above 0. A
                        ' colour with G = 0, such as pure red or black, leaves the control's
                        ' existing background. The foreground below is set either way.
                        If ZsaisieBcolor.G > 0 Then

                            myform.Controls(j).BackColor = ZsaisieBcolor

                        End If

                        myform.Controls(j).ForeColor = ZsaisieFcolor
                        If txtstyle Then
                            ' Xor flips Bold: a regular font becomes bold and a bold one becomes
                            ' regular. Running the method twice on the same control therefore
                            ' restores its original style.
                            myform.Controls(j).Font = New Font(myform.Controls(j).Font, myform.Controls(j).Font.Style Xor FontStyle.Bold)
                        End If
                    Else
                        ' Panels, group boxes and labels are recoloured here only when the method
                        ' is called with the mdiform section.
                        If appnameini = "mdiform" Then

                            If (TypeOf myform.Controls(j) Is Panel) Or (TypeOf myform.Controls(j) Is GroupBox) Or
                               (TypeOf myform.Controls(j) Is Label) Then

                                ' A control whose background is Color.Transparent keeps it, so its
                                ' parent still shows through.
                                If myform.Controls(j).BackColor <> Color.Transparent Then myform.Controls(j).BackColor = Res_Bcolor
                                myform.Controls(j).ForeColor = fontcolor
                            End If
                        End If

                    End If

                    key = myform.Controls(j).Name
                    ' Every top-level Label of these forms ends with fontcolor, whichever branch
                    ' above ran and whatever section was passed.
                    If TypeOf myform.Controls(j) Is Label Then
                        myform.Controls(j).ForeColor = fontcolor
                    End If
                    ' A control named text0 always gets the input colours. Its back colour is set
                    ' here even when G is 0, which bypasses the check above.
                    If myform.Controls(j).Name = "text0" Then
                        myform.Controls(j).BackColor = ZsaisieBcolor
                        myform.Controls(j).ForeColor = ZsaisieFcolor
                    End If

                Next j

        End Select

        ' This second dispatch runs for every form, including the four walked above. A section
        ' name not listed reaches Case Else and changes nothing.
        Select Case appnameini
            Case "dossier"

                ' These controls are reached through the Form2 default instance, not through
                ' myform, so they are changed whichever form object was passed.
                Form2.feminin.BackColor = ZsaisieBcolor
                Form2.masculin.BackColor = ZsaisieBcolor
                Form2.feminin.ForeColor = ZsaisieFcolor
                Form2.masculin.ForeColor = ZsaisieFcolor
                Form2.indetermine.BackColor = ZsaisieBcolor
                Form2.indetermine.ForeColor = ZsaisieFcolor
                Form2.TreeView1.BackColor = ZsaisieBcolor
                Form2.TreeView1.ForeColor = ZsaisieFcolor
                Form2.gauge1.BackColor = ZsaisieBcolor
                Form2.antecedent.BackColor = ZsaisieBcolor
                Form2.antecedent.ForeColor = ZsaisieFcolor
                Form2.antechi.BackColor = ZsaisieBcolor
                Form2.antechi.ForeColor = ZsaisieFcolor
                Form2.anteobste.BackColor = ZsaisieBcolor
                Form2.anteobste.ForeColor = ZsaisieFcolor
                Form2.antefa.BackColor = ZsaisieBcolor
                Form2.antefa.ForeColor = ZsaisieFcolor

                Form2.antetrans.BackColor = ZsaisieBcolor
                Form2.antetrans.ForeColor = ZsaisieFcolor
                Form2.allergies.BackColor = ZsaisieBcolor
                Form2.allergies.ForeColor = ZsaisieFcolor
                Form2.ante5.BackColor = ZsaisieBcolor
                Form2.ante5.ForeColor = ZsaisieFcolor
                Form2.Comboantecedent.BackColor = ZsaisieBcolor
                Form2.Comboantecedent.ForeColor = ZsaisieFcolor
                Form2.Comboantechi.BackColor = ZsaisieBcolor
                Form2.Comboantechi.ForeColor = ZsaisieFcolor

                Form2.Comboobste.BackColor = ZsaisieBcolor
                Form2.Comboobste.ForeColor = ZsaisieFcolor
                Form2.Comboantefa.BackColor = ZsaisieBcolor
                Form2.Comboantefa.ForeColor = ZsaisieFcolor
                Form2.Combotrans.BackColor = ZsaisieBcolor
                Form2.Combotrans.ForeColor = ZsaisieFcolor
                Form2.Comboallergies.BackColor = ZsaisieBcolor
                Form2.Comboallergies.ForeColor = ZsaisieFcolor
                Form2.Comboante5.BackColor = ZsaisieBcolor
                Form2.Comboante5.ForeColor = ZsaisieFcolor

                ' Only the style of nom's font is taken. The family and size stay those of the
                ' combo's own font.
                Form2.Comboantecedent.Font = New Font(Form2.Comboantecedent.Font, Form2.nom.Font.Style)

                Form2.Comboantecedent.ForeColor = ZsaisieFcolor
                Form2.Comboantechi.ForeColor = ZsaisieFcolor

                Form2.Comboobste.ForeColor = ZsaisieFcolor
                Form2.Comboantefa.ForeColor = ZsaisieFcolor
                Form2.Combotrans.ForeColor = ZsaisieFcolor
                Form2.Comboallergies.ForeColor = ZsaisieFcolor

                Form2.Comboante5.BackColor = ZsaisieBcolor
                ' These copy Comboantecedent's back colour, which was just set to ZsaisieBcolor,
                ' so normally they get the same value. If that assignment had failed and been
                ' skipped, they would copy whatever the combo still holds.
                Form2.ListViewVirtualMode.BackColor = Form2.Comboantecedent.BackColor
                Form2.masculin.BackColor = Form2.Comboantecedent.BackColor
                Form2.feminin.BackColor = Form2.Comboantecedent.BackColor
                Form2.indetermine.BackColor = Form2.Comboantecedent.BackColor
                '--- couleur par defaut dans win pour les infos bulle :   
                Form2.Label_clairance.BackColor = System.Drawing.SystemColors.Info
                ' SystemColors.Info is the system tooltip background, so these calculated-value
                ' labels follow the Windows theme rather than the INI. Their text still uses the
                ' input foreground.
                Form2.Label_IMC.BackColor = System.Drawing.SystemColors.Info
                Form2.Label_Lorentz.BackColor = System.Drawing.SystemColors.Info
                Form2.LabelNbSem.BackColor = System.Drawing.SystemColors.Info

                Form2.Label_clairance.ForeColor = ZsaisieFcolor
                Form2.Label_IMC.ForeColor = ZsaisieFcolor
                Form2.Label_Lorentz.ForeColor = ZsaisieFcolor
                Form2.LabelNbSem.ForeColor = ZsaisieFcolor
                Form2.Label15.ForeColor = fontcolor
                Form2.Label1.ForeColor = fontcolor
                Form2.Labelcoche.ForeColor = fontcolor
                Form2._SSPanel3_0.ForeColor = fontcolor
                Form2._SSPanel3_1.ForeColor = fontcolor
                Form2._SSPanel3_2.ForeColor = fontcolor
                Form2._SSPanel3_3.ForeColor = fontcolor
                Form2._SSPanel3_4.ForeColor = fontcolor
                Form2._SSPanel3_5.ForeColor = fontcolor
                Form2._SSPanel3_6.ForeColor = fontcolor
                Form2._SSPanel3_7.ForeColor = fontcolor
                Form2._SSPanel3_8.ForeColor = fontcolor
                Form2._SSPanel3_9.ForeColor = fontcolor
                Form2._SSPanel3_10.ForeColor = fontcolor
                Form2._SSPanel3_11.ForeColor = fontcolor
                Form2._SSPanel3_12.ForeColor = fontcolor
                Form2._SSPanel3_13.ForeColor = fontcolor
                Form2._SSPanel3_15.ForeColor = fontcolor
                Form2._SSPanel3_16.ForeColor = fontcolor
                Form2._SSPanel3_17.ForeColor = fontcolor
                Form2._SSPanel3_18.ForeColor = fontcolor
                Form2._Label_free_0.ForeColor = fontcolor
                Form2._Label_free_1.ForeColor = fontcolor
                Form2._Label_free_2.ForeColor = fontcolor
                Form2._Label_free_3.ForeColor = fontcolor
                Form2._Label_phone_0.ForeColor = fontcolor
                Form2._Label_phone_1.ForeColor = fontcolor
                Form2._Label_phone_2.ForeColor = fontcolor
                Form2._Label_phone_3.ForeColor = fontcolor
                Form2._Label_phone_4.ForeColor = fontcolor
                Form2._Label_phone_5.ForeColor = fontcolor
                Form2._Label_phone_6.ForeColor = fontcolor
                Form2._Label_phone_7.ForeColor = fontcolor


                Form2.SSCheck_trans.ForeColor = fontcolor
                Form2.Check3D1.ForeColor = fontcolor
                Form2.SSCheck4.ForeColor = fontcolor
                Form2.Label8.ForeColor = fontcolor
                Form2.Checknot.ForeColor = fontcolor
                ' The option buttons get a fixed Navy text colour that neither the INI nor archive
                ' mode changes.
                Form2._Option3_0.ForeColor = Color.Navy
                Form2._Option3_1.ForeColor = Color.Navy
                Form2._Option3_2.ForeColor = Color.Navy
                Form2._Option3_3.ForeColor = Color.Navy
                Form2._Option3_4.ForeColor = Color.Navy

                Form2._Option5_0.ForeColor = Color.Navy
                Form2._Option5_1.ForeColor = Color.Navy
                Form2._Option5_2.ForeColor = Color.Navy
                Form2._Option5_3.ForeColor = Color.Navy
                Form2._Option5_4.ForeColor = Color.Navy

                Form2._Option4_0.ForeColor = Color.Navy
                Form2._Option4_1.ForeColor = Color.Navy
                Form2.Check1.ForeColor = fontcolor
                Form2.Check2.ForeColor = fontcolor
                Form2.SSCheckAllait.ForeColor = fontcolor
                Form2.SSCheckDFG.ForeColor = fontcolor
                Form2.SSCheck1.ForeColor = fontcolor
                Form2.SSCheck2.ForeColor = fontcolor

            Case "biologie"

                ' The patient-name labels take the input text colour, while the other labels take
                ' the caption colour.
                Bio_Form.LblNom.ForeColor = ZsaisieFcolor
                Bio_Form.LblPrenom.ForeColor = ZsaisieFcolor
                Bio_Form.Label1.ForeColor = fontcolor
                Bio_Form.label2.ForeColor = fontcolor
                Bio_Form.Label3.ForeColor = fontcolor
                Bio_Form.Label4.ForeColor = fontcolor
                Bio_Form.Label5.ForeColor = fontcolor
                Bio_Form.Label7.ForeColor = fontcolor
                Bio_Form.Label8.ForeColor = fontcolor
                Bio_Form.Label9.ForeColor = fontcolor
                Bio_Form.Label10.ForeColor = fontcolor
                Bio_Form.Label11.ForeColor = fontcolor
                Bio_Form.Label12.ForeColor = fontcolor
                Bio_Form.Label17.ForeColor = fontcolor
                Bio_Form.Label18.ForeColor = fontcolor

                ' line0, line1 and panelline are given fontcolor as their background, so these
                ' thin controls show as rules in the caption colour.
                Bio_Form.line0.BackColor = fontcolor
                Bio_Form.line1.BackColor = fontcolor

                Bio_Form.panelline.BackColor = fontcolor

            Case "consultation", "ordonnance"

                ' Consultation and ordonnance share this branch. The form is recognised by
                ' myform.Name, and any other name falls to the empty Case Else.
                Select Case myform.Name
                    Case "Formcorrection"
                        ' Formcorrection gets only its form background.
                        Formcorrection.BackColor = Bcolor1
                    Case "Form3"

                        ' ListTab takes the general background with caption-coloured text.
                        Form3.ListTab.BackColor = Bcolor1
                        Form3.ListTab.ForeColor = fontcolor

                        Form3._textante_0.ForeColor = ZsaisieFcolor
                        Form3._textante_0.BackColor = ZsaisieBcolor
                        Form3._Comboante_0.ForeColor = ZsaisieFcolor
                        Form3._Comboante_0.BackColor = ZsaisieBcolor

                        Form3._textante_1.ForeColor = ZsaisieFcolor
                        Form3._textante_1.BackColor = ZsaisieBcolor
                        Form3._Comboante_1.ForeColor = ZsaisieFcolor
                        Form3._Comboante_1.BackColor = ZsaisieBcolor

                        Form3._textante_2.ForeColor = ZsaisieFcolor
                        Form3._textante_2.BackColor = ZsaisieBcolor
                        Form3._Comboante_2.ForeColor = ZsaisieFcolor
                        Form3._Comboante_2.BackColor = ZsaisieBcolor

                        Form3._textante_3.ForeColor = ZsaisieFcolor
                        Form3._textante_3.BackColor = ZsaisieBcolor
                        Form3._Comboante_3.ForeColor = ZsaisieFcolor
                        Form3._Comboante_3.BackColor = ZsaisieBcolor

                        Form3._textante_4.ForeColor = ZsaisieFcolor
                        Form3._textante_4.BackColor = ZsaisieBcolor
                        Form3._Comboante_4.ForeColor = ZsaisieFcolor
                        Form3._Comboante_4.BackColor = ZsaisieBcolor

                        Form3._textante_5.ForeColor = ZsaisieFcolor
                        Form3._textante_5.BackColor = ZsaisieBcolor
                        Form3._Comboante_5.ForeColor = ZsaisieFcolor
                        Form3._Comboante_5.BackColor = ZsaisieBcolor

                        Form3._textante_6.ForeColor = ZsaisieFcolor
                        Form3._textante_6.BackColor = ZsaisieBcolor
                        Form3._Comboante_6.ForeColor = ZsaisieFcolor
                        Form3._Comboante_6.BackColor = ZsaisieBcolor

                        ' The layout panels are made transparent so the form background set
                        ' elsewhere shows between the input controls.
                        Form3.TLP0.BackColor = Color.Transparent
                        Form3.TLP1.BackColor = Color.Transparent
                        Form3.TLP2.BackColor = Color.Transparent
                        Form3.TLP2_1.BackColor = Color.Transparent
                        Form3.TLP2_2.BackColor = Color.Transparent
                        Form3.TLP3.BackColor = Color.Transparent

                        Form3.TLP3_1.BackColor = Color.Transparent
                        Form3.TLP3_2.BackColor = Color.Transparent
                        Form3.TLP3_3.BackColor = Color.Transparent
                        Form3.Label5.BackColor = Color.Transparent

                        Form3.panel_new_liste.BackColor = Color.Transparent
                        Form3.panel_liste.BackColor = Color.Transparent
                        Form3.panelformat.BackColor = Color.Transparent

                        '--- couleur par defaut dans win pour les infos bulle :   
                        Form3.Label_clairance.BackColor = System.Drawing.SystemColors.Info
                        Form3.Label_IMC.BackColor = System.Drawing.SystemColors.Info
                        Form3.Label_Lorentz.BackColor = System.Drawing.SystemColors.Info
                        Form3.LabelNbSem.BackColor = System.Drawing.SystemColors.Info

                        Form3.Label_clairance.ForeColor = ZsaisieFcolor
                        Form3.Label_IMC.ForeColor = ZsaisieFcolor
                        Form3.Label_Lorentz.ForeColor = ZsaisieFcolor
                        Form3.LabelNbSem.ForeColor = ZsaisieFcolor
                        Form3.Label1.ForeColor = fontcolor
                        Form3.Label2.ForeColor = fontcolor
                        Form3.Label4.ForeColor = fontcolor

                        ' SSPanel3 is indexed here, covering entries 0 to 4 only.
                        Form3.SSPanel3(0).ForeColor = fontcolor
                        Form3.SSPanel3(1).ForeColor = fontcolor
                        Form3.SSPanel3(2).ForeColor = fontcolor
                        Form3.SSPanel3(3).ForeColor = fontcolor
                        Form3.SSPanel3(4).ForeColor = fontcolor
                        Form3.SSCheck1.ForeColor = fontcolor
                        Form3.SSCheck2.ForeColor = fontcolor
                        Form3.SSCheckAllait.ForeColor = fontcolor
                        Form3.Label4.ForeColor = fontcolor
                        Form3.SSCheckDFG.ForeColor = fontcolor

                    Case "Form4ord"
                        Form4ord.ListTab.BackColor = Bcolor1
                        Form4ord.ListTab.ForeColor = fontcolor

                        Form4ord.TLP0.BackColor = Color.Transparent
                        Form4ord.TLP1.BackColor = Color.Transparent
                        Form4ord.TLP2.BackColor = Color.Transparent
                        Form4ord.TLP2_1.BackColor = Color.Transparent
                        Form4ord.TLP3_ordo.BackColor = Color.Transparent
                        Form4ord.TLP3_1.BackColor = Color.Transparent

                        Form4ord.TLP3_2.BackColor = Color.Transparent
                        Form4ord.TLP3_3.BackColor = Color.Transparent

                        Form4ord.Label_clairance.BackColor = System.Drawing.SystemColors.Info
                        Form4ord.Label_IMC.BackColor = System.Drawing.SystemColors.Info
                        Form4ord.Label_Lorentz.BackColor = System.Drawing.SystemColors.Info
                        Form4ord.LabelNbSem.BackColor = System.Drawing.SystemColors.Info

                        Form4ord.Label_clairance.ForeColor = ZsaisieFcolor
                        Form4ord.Label_IMC.ForeColor = ZsaisieFcolor
                        Form4ord.Label_Lorentz.ForeColor = ZsaisieFcolor
                        Form4ord.LabelNbSem.ForeColor = ZsaisieFcolor

                        Form4ord.Label6.BackColor = System.Drawing.SystemColors.Info
                        Form4ord.Label7.BackColor = System.Drawing.SystemColors.Info

                        Form4ord.Label1.ForeColor = fontcolor

                        Form4ord.SSPanel3(0).ForeColor = fontcolor
                        Form4ord.SSPanel3(1).ForeColor = fontcolor
                        Form4ord.SSPanel3(2).ForeColor = fontcolor
                        Form4ord.SSPanel3(3).ForeColor = fontcolor

                        Form4ord.panel_liste.BackColor = Color.Transparent
                        Form4ord.panel_new_liste.BackColor = Color.Transparent
                        ' The three Os controls copy Button_pharmacie's current text colour rather
                        ' than a palette colour, so they match that button as it stands at call
                        ' time.
                        Form4ord.Os.FMbackcolor = Color.Transparent
                        Form4ord.Os.CheckedListBox.ForeColor = Form4ord.Os.Button_pharmacie.ForeColor
                        Form4ord.Os.lblConsentement.ForeColor = Form4ord.Os.Button_pharmacie.ForeColor
                        Form4ord.Os.CheckBox_ePrescription.ForeColor = Form4ord.Os.Button_pharmacie.ForeColor
                        ' Only the _Label9_ indices listed are recoloured. Indices such as 14, 15,
                        ' 20 and 22 keep their current colours.
                        Form4ord._Label9_0.ForeColor = fontcolor
                        Form4ord._Label9_1.ForeColor = fontcolor
                        Form4ord._Label9_2.ForeColor = fontcolor
                        Form4ord._Label9_3.ForeColor = fontcolor
                        Form4ord._Label9_4.ForeColor = fontcolor
                        Form4ord._Label9_5.ForeColor = fontcolor
                        Form4ord._Label9_6.ForeColor = fontcolor
                        Form4ord._Label9_7.ForeColor = fontcolor
                        Form4ord._Label9_8.ForeColor = fontcolor
                        Form4ord._Label9_9.ForeColor = fontcolor

                        Form4ord._Label9_10.ForeColor = fontcolor
                        Form4ord._Label9_11.ForeColor = fontcolor
                        Form4ord._Label9_12.ForeColor = fontcolor
                        Form4ord._Label9_13.ForeColor = fontcolor
                        Form4ord._Label9_16.ForeColor = fontcolor
                        Form4ord._Label9_17.ForeColor = fontcolor
                        Form4ord._Label9_18.ForeColor = fontcolor
                        Form4ord._Label9_19.ForeColor = fontcolor
                        Form4ord._Label9_21.ForeColor = fontcolor
                        Form4ord._Label9_23.ForeColor = fontcolor
                        Form4ord._Label9_23.ForeColor = fontcolor

                        Form4ord._Label9_11.ForeColor = fontcolor

                        Form4ord.SSCheck1.ForeColor = fontcolor
                        Form4ord.SSCheck2.ForeColor = fontcolor
                        Form4ord.SSCheckAllait.ForeColor = fontcolor
                        Form4ord.Label2.ForeColor = fontcolor
                        Form4ord.SSCheckDFG.ForeColor = fontcolor

                    Case Else


                End Select

            Case "certificat"

                ' Label8 and Label9 copy whatever back colour Text1 holds at the moment of the
                ' call, so they read as part of the same input area.
                Form5cer.Label8.BackColor = Form5cer.Text1.BackColor
                Form5cer.Label8.ForeColor = ZsaisieFcolor
                Form5cer.Label9.BackColor = Form5cer.Text1.BackColor
                Form5cer.Label9.ForeColor = ZsaisieFcolor
                ' Shape1 is filled with the caption colour.
                Form5cer.Shape1.BackColor = fontcolor
                Form5cer._SSPanel3_0.ForeColor = fontcolor
                Form5cer._SSPanel3_1.ForeColor = fontcolor
                Form5cer._SSPanel3_2.ForeColor = fontcolor
                Form5cer.Label4.ForeColor = fontcolor
                Form5cer.SSCheck1.ForeColor = fontcolor
                Form5cer.Shape1.BackColor = fontcolor

                Form5cer.TLP0.BackColor = Color.Transparent
                Form5cer.TableLayoutPanel1_1.BackColor = Color.Transparent
                Form5cer.TableLayoutPanel1_2.BackColor = Color.Transparent
                Form5cer.TableLayoutPanel1_4.BackColor = Color.Transparent
                Form5cer.TableLayoutPanel1_4_1.BackColor = Color.Transparent
                Form5cer.TableLayoutPanel1_4_2.BackColor = Color.Transparent
                Form5cer.TableLayoutPanel1_5.BackColor = Color.Transparent

            Case "correspondance"

                ' text2 and text3 follow Text4's current background and use the input text colour.
                Form6cor.text2.BackColor = Form6cor.Text4.BackColor
                Form6cor.text2.ForeColor = ZsaisieFcolor
                Form6cor.text3.BackColor = Form6cor.Text4.BackColor
                Form6cor.text3.ForeColor = ZsaisieFcolor
                Form6cor.Shape1.BackColor = fontcolor
                Form6cor.SSPanel1.BackColor = fontcolor
                Form6cor._SSPanel3_0.ForeColor = fontcolor
                Form6cor._SSPanel3_1.ForeColor = fontcolor
                Form6cor._SSPanel3_2.ForeColor = fontcolor
                Form6cor.Label4.ForeColor = fontcolor
                Form6cor.Label1.ForeColor = fontcolor
                Form6cor.Shape1.BackColor = fontcolor

            Case "courrier"
                ' The Label1 array is recoloured for indices 0, 1 and 3 to 5. Index 2 keeps its
                ' colour.
                For i = 0 To 1
                    Form7cou.Label1(i).ForeColor = fontcolor
                Next i
                For i = 3 To 5
                    Form7cou.Label1(i).ForeColor = fontcolor
                Next i

                Form7cou._SSPanel1_1.ForeColor = fontcolor
                Form7cou._SSPanel1_2.ForeColor = fontcolor
                Form7cou._SSPanel1_3.ForeColor = fontcolor
                Form7cou._SSPanel1_4.ForeColor = fontcolor
                Form7cou._SSPanel1_5.ForeColor = fontcolor
                Form7cou._SSPanel1_6.ForeColor = fontcolor
                Form7cou._SSPanel1_7.ForeColor = fontcolor
                Form7cou._SSPanel1_8.ForeColor = fontcolor
                Form7cou._SSPanel1_9.ForeColor = fontcolor
                Form7cou._SSPanel1_10.ForeColor = fontcolor
                Form7cou._SSPanel1_11.ForeColor = fontcolor

                Form7cou.Line1.BackColor = fontcolor
                Form7cou.Line2.BackColor = fontcolor
                Form7cou.Line3.BackColor = fontcolor
                Form7cou.Line4.BackColor = fontcolor
                Form7cou.Line5.BackColor = fontcolor
                Form7cou.Line6.BackColor = fontcolor

                Form7cou.nom.BackColor = Form7cou.Text3.BackColor
                Form7cou.prenom.BackColor = Form7cou.Text3.BackColor

            Case "cro"
                For i = 0 To 1
                    ' This is the same treatment as courrier, applied to the Form8cro instance
                    ' held by Declaration.
                    Declaration.Form8cro.Label1(i).ForeColor = fontcolor
                Next i
                For i = 3 To 5
                    Declaration.Form8cro.Label1(i).ForeColor = fontcolor
                Next i

                Declaration.Form8cro._SSPanel1_1.ForeColor = fontcolor
                Declaration.Form8cro._SSPanel1_2.ForeColor = fontcolor
                Declaration.Form8cro._SSPanel1_3.ForeColor = fontcolor
                Declaration.Form8cro._SSPanel1_4.ForeColor = fontcolor
                Declaration.Form8cro._SSPanel1_5.ForeColor = fontcolor
                Declaration.Form8cro._SSPanel1_6.ForeColor = fontcolor
                Declaration.Form8cro._SSPanel1_7.ForeColor = fontcolor
                Declaration.Form8cro._SSPanel1_8.ForeColor = fontcolor
                Declaration.Form8cro._SSPanel1_9.ForeColor = fontcolor
                Declaration.Form8cro._SSPanel1_10.ForeColor = fontcolor
                Declaration.Form8cro._SSPanel1_11.ForeColor = fontcolor

                Declaration.Form8cro.Line1.BackColor = fontcolor
                Declaration.Form8cro.Line2.BackColor = fontcolor
                Declaration.Form8cro.Line3.BackColor = fontcolor
                Declaration.Form8cro.Line4.BackColor = fontcolor
                Declaration.Form8cro.Line5.BackColor = fontcolor
                Declaration.Form8cro.Line6.BackColor = fontcolor

                Declaration.Form8cro.nom.BackColor = Declaration.Form8cro.Text3.BackColor
                Declaration.Form8cro.prenom.BackColor = Declaration.Form8cro.Text3.BackColor

            Case "comptabilisation"

                Formcptabilisation.Label1.ForeColor = fontcolor
                Formcptabilisation.Label6.ForeColor = fontcolor
                Formcptabilisation.Label7.ForeColor = fontcolor
                Formcptabilisation.Label8.ForeColor = fontcolor
                Formcptabilisation.Label9.ForeColor = fontcolor
                Formcptabilisation.Label10.ForeColor = fontcolor
                Formcptabilisation.Label11.ForeColor = fontcolor
                Formcptabilisation.Label12.ForeColor = fontcolor
                Formcptabilisation.Label13.ForeColor = fontcolor
                Formcptabilisation.Label14.ForeColor = fontcolor
                Formcptabilisation.Label15.ForeColor = fontcolor
                Formcptabilisation.Label16.ForeColor = fontcolor

                Formcptabilisation.listccam.ForeColor = ZsaisieFcolor
                Formcptabilisation.listccam.BackColor = ZsaisieBcolor

                ' These option buttons, the check box and Label_ENC follow the system MenuBar
                ' colour, not the INI palette.
                Formcptabilisation.Option3d1.BackColor = SystemColors.MenuBar
                Formcptabilisation.Option3D2.BackColor = SystemColors.MenuBar
                Formcptabilisation.Option3D3.BackColor = SystemColors.MenuBar
                Formcptabilisation.Option3d4.BackColor = SystemColors.MenuBar
                Formcptabilisation.Checkhp.BackColor = SystemColors.MenuBar
                Formcptabilisation.Label_ENC.BackColor = SystemColors.MenuBar
            Case "ficheflash"
                ' Only Label3 entries 6 and 0 are recoloured. The two lines are filled with the
                ' caption colour.
                Formflash.Label3(6).ForeColor = fontcolor
                Formflash.Label3(0).ForeColor = fontcolor
                Formflash.Line1.BackColor = fontcolor
                Formflash.Line2.BackColor = fontcolor

            Case "mdiform"
                ' Under the mdiform section the form is again chosen by name. Several dialogs get
                ' BtColor as their background and Res_Bcolor for their inner panels and shapes.
                Select Case myform.Name
                    Case "mdiform"
                        ' The main form takes Bcolor1, read from the color key of the mdiform
                        ' section.
                        myform.BackColor = Bcolor1
                    Case "Formexam"
                        Formexam.Panel3D4.ForeColor = Color.Maroon
                        Formexam.Panel3D2.ForeColor = Color.Maroon
                        Formexam.btposoassis.ForeColor = Color.Maroon
                        Formexam.BTordo.ForeColor = Color.Maroon
                        ' This copies MDIForm1's current background, so MDIForm1 must already be
                        ' coloured for this form to match it.
                        myform.BackColor = MDIForm1.BackColor
                    Case "Formposo"
                        Formposo.BTnouveau.ForeColor = Color.Black
                        Formposo.BTmodifier.ForeColor = Color.Black
                        Formposo.BTsupprimer.ForeColor = Color.Black
                        Formposo.BTenregistrer.ForeColor = Color.Black
                        Formposo.BTannuler.ForeColor = Color.Black
                        myform.BackColor = MDIForm1.BackColor
                        ' counter2 follows Label2's background, and Text1 and Tcip follow
                        ' Trlist1's, so these fields match their neighbours rather than the
                        ' palette.
                        Formposo.counter2.BackColor = Formposo.Label2.BackColor
                        Formposo.counter2.BackColor = Formposo.Label2.BackColor
                        Formposo.Text1.BackColor = Formposo.Trlist1.BackColor
                        Formposo.Tcip.BackColor = Formposo.Trlist1.BackColor
                    Case "FormCMP"
                        myform.BackColor = BtColor
                        FormCMP.Shape1.BackColor = Res_Bcolor
                    Case "FormMpas"
                        myform.BackColor = BtColor
                        FormMpas.shape1.BackColor = Res_Bcolor
                    Case "frmUser"
                        myform.BackColor = BtColor
                        ' The list background is changed only when the list's text colour differs
                        ' from Res_Bcolor. This avoids drawing text on a background of its own
                        ' colour.
                        If frmUser.ListView1.ForeColor <> Res_Bcolor Then
                            frmUser.ListView1.BackColor = Res_Bcolor
                        End If
                        ' This is the same Xor toggle as in the walk, but it is applied on every
                        ' call regardless of vstyletext.
                        frmUser.ListView1.Font = New Font(frmUser.ListView1.Font, frmUser.ListView1.Font.Style Xor FontStyle.Bold)
                    Case "FormInfo"
                        myform.BackColor = Res_Bcolor
                        FormInfo.Label3.ForeColor = ZsaisieFcolor
                        FormInfo.Label4.ForeColor = ZsaisieFcolor
                        FormInfo.Label6.ForeColor = ZsaisieFcolor
                    Case "Formbase"
                        myform.BackColor = Res_Bcolor
                    Case "FormParamUsers"
                        myform.BackColor = BtColor

                        FormParamUsers.Frame_option.BackColor = Res_Bcolor

                        ' Here the list uses the caption colour as its background and the input
                        ' text colour for its items.
                        FormParamUsers.ListView1.BackColor = fontcolor
                        FormParamUsers.ListView1.ForeColor = ZsaisieFcolor
                        FormParamUsers.Panel1.BackColor = Res_Bcolor
                        FormParamUsers.SSPanel2.BackColor = Res_Bcolor
                        FormParamUsers.SSPanel3.BackColor = Res_Bcolor
                        FormParamUsers.Option_mod(0).BackColor = Res_Bcolor
                        FormParamUsers.Option_mod(1).BackColor = Res_Bcolor
                        FormParamUsers.Option_comp(0).BackColor = Res_Bcolor
                        FormParamUsers.Option_comp(1).BackColor = Res_Bcolor
                        FormParamUsers.Check_mod.BackColor = Res_Bcolor
                        FormParamUsers.Check_comp.BackColor = Res_Bcolor
                    Case "Formparam"
                        Formparam.BackColor = BtColor
                        Formparam.SSPanel1.BackColor = Res_Bcolor
                        Formparam.Label2.BackColor = Res_Bcolor
                        Formparam.Label2.ForeColor = fontcolor
                        Formparam.Label1.BackColor = Bcolor1
                        Formparam.Label1.ForeColor = fontcolor
                    Case "Formconf"
                        Formconf._Label1_1.ForeColor = fontcolor
                        Formconf.Label5.ForeColor = fontcolor
                        Formconf.Label3.ForeColor = fontcolor
                        Formconf.Label4.ForeColor = fontcolor
                        Formconf._Label1_0.ForeColor = fontcolor
                        Formconf._SSPanel3_1.ForeColor = fontcolor
                        Formconf._SSPanel7_10.ForeColor = fontcolor
                        Formconf._SSPanel4_2.ForeColor = fontcolor
                        ' Formconf's own background is set after its captions, using Res_Bcolor.
                        Formconf.BackColor = Res_Bcolor
                End Select

            Case Else


        End Select

        ' Exit Sub keeps the normal path from running into the handler.
        Exit Sub
ErrorHandler:
        ' The error number is stored in s. Resume Next then continues with the statement after the
        ' one that failed, so a missing control or an unreadable colour string skips only that
        ' assignment and the caller never sees the error.
        s = Err.Number
        Resume Next

    End Sub


End Module
