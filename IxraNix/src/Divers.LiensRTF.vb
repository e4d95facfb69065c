' Finds segments written as <...> in a RichTextBox, then colours and underlines those that look
' like web links, internal links or prescription numbers. It also picks the mouse cursor over such
' text, copies one combo box's items into another, and bolds fixed sets of captions on a form
' chosen by name. colorLinkRTF locates each range and passes it to ColorTextRTF, which works
' through the box's selection, so the caret moves and the last coloured range stays selected.
' changeRTFMousePointerLink leaves hit-testing to Function_Renamed.IsLink and only decides which
' cursor to show.
Option Strict Off
Option Explicit On
Imports DAO
Imports System.DateTime
Imports System.Math
Imports Microsoft.VisualBasic.Compatibility

Partial Module Divers
	
    ''' <summary>
    ''' Suited to a mouse-move handler: asks Function_Renamed.IsLink what lies under the point x, y
    ''' of RtfBox. It shows the hand cursor for a link or an e-prescription entry and the text
    ''' I-beam for anything else.
    ''' </summary>
    Public Sub changeRTFMousePointerLink(ByVal x As Single, ByVal y As Single, ByRef RtfBox As System.Windows.Forms.RichTextBox)

        Dim Resultat As ResultConstant
        Resultat.URL = ""
        Resultat.EstUnLiens = False
        Resultat.EstUnFichier = False
        Resultat.Email = False

        Resultat = Function_Renamed.IsLink(x, y, RtfBox)

        If Resultat.EstUnLiens Or (Resultat.Eprescription) Then
            ' The cursor is assigned only when it differs, so repeated calls over the same kind of
            ' text do not set the control's cursor again on every mouse move.
            If RtfBox.Cursor <> System.Windows.Forms.Cursors.Hand Then RtfBox.Cursor = System.Windows.Forms.Cursors.Hand
        Else
            If RtfBox.Cursor <> System.Windows.Forms.Cursors.IBeam Then RtfBox.Cursor = System.Windows.Forms.Cursors.IBeam
        End If

    End Sub
    ''' <summary>
    ''' Walks the whole text from left to right, one bracketed segment at a time, and colours each
    ''' segment whose contents match a marker. Nothing is removed or reset first, so segments
    ''' coloured by an earlier call keep their colour even if their text no longer matches.
    ''' </summary>
    Public Sub colorLinkRTF(ByVal RtfBox As System.Windows.Forms.RichTextBox)

        Dim debut, Position, fin As Integer
        Dim NewFin As Object
        Dim URL As String

        ' With no text there is nothing to scan, and ColorTextRTF is never reached.
        If RtfBox.Text = "" Then Exit Sub
        ' InStr positions here are 1-based while RichTextBox selections are 0-based, which is why
        ' the ranges passed to ColorTextRTF start at debut - 1.
        Position = 1
        While Position < Len(RtfBox.Text)
            debut = InStr(Position, RtfBox.Text, "<", CompareMethod.Binary)
            ' the text is found
            If debut Then

                ' Looks for another '<' after this one; if it comes before the closing '>', this
                ' '<' is an unclosed bracket rather than the start of the segment.
                NewFin = InStr(debut + 1, RtfBox.Text, "<", CompareMethod.Binary)
                fin = InStr(debut, RtfBox.Text, ">", CompareMethod.Binary)

                If (fin) Then

                    If (NewFin = 0) Or (NewFin > fin) Then

                        URL = Mid(RtfBox.Text, debut + 1, fin - (debut + 1))

                        If URL <> "" Then
                            ' UCase makes these four markers case-insensitive. Each may appear
                            ' anywhere inside the brackets, because of the * on both sides.
                            If (UCase(URL) Like "*HTTP://*" Or UCase(URL) Like "*WWW.*" Or UCase(URL) Like "*LIEN:*" Or UCase(URL) Like "*OBJET:*") Then
                                ColorTextRTF(RtfBox, System.Drawing.Color.Blue, debut - 1, fin - debut + 1, False, True)
                            End If


                            ' This test runs on the text as written, not upper-cased. If a segment
                            ' also matched a marker above, the purple is applied after the blue
                            ' and is what remains.
                            If (URL Like "*Numéro Eprescription:*") Then
                                ColorTextRTF(RtfBox, System.Drawing.Color.Purple, debut - 1, fin - debut + 1, False, True)

                                If (modeEprescription And cpspresente) Then
                                    If (GetPrivateProfileInt("ordonnance", "ColorLienEpresc", 1, Filenameini) > 0) Then
                                        Dim numpre As String = Right(URL, 18)
                                    End If
                                End If
                            End If
                        End If

                        ' Continuing from the '>' position means the next '<' search starts just
                        ' after the segment just handled, so a segment is never examined twice.
                        Position = fin
                    Else
                        Position = NewFin
                    End If

                    debut = 0
                    fin = 0
                Else
                    ' No '>' follows this '<', so no later '<' can be closed either and scanning
                    ' ends.
                    Exit While
                End If
            Else ' the text to find is not in the control
                Exit While
            End If
        End While

    End Sub
    ''' <summary>
    ''' Colours one range of RtfBox by selecting it. Start is a 0-based character index and Longeur
    ''' a character count, as colorLinkRTF computes them. Bold and Underline are Object and go
    ''' through CBool, so any value CBool accepts works. The range is left selected afterwards.
    ''' </summary>
    Public Sub ColorTextRTF(ByRef RtfBox As System.Windows.Forms.RichTextBox,
                            ByVal color As System.Drawing.Color,
                            ByVal Start As Integer, ByVal Longeur As Integer,
                            Optional ByVal Bold As Object = False,
                            Optional ByVal Underline As Object = True)

        Dim A As String
        With RtfBox
            .SelectionStart = Start
            .SelectionLength = Longeur
            A = .SelectedText
            ' The colour applies to the whole selected range at once, replacing whatever colours
            ' its characters had.
            .SelectionColor = color

            ' Underline and bold are added when requested, never flipped, so colouring the same
            ' range twice leaves it as it was after the first time.
            .SelectionFont = New System.Drawing.Font(.SelectionFont, .SelectionFont.Style Or If(CBool(Underline), System.Drawing.FontStyle.Underline, System.Drawing.FontStyle.Regular) Or If(CBool(Bold), System.Drawing.FontStyle.Bold, System.Drawing.FontStyle.Regular))

        End With
    End Sub
    ''' <summary>
    ''' Replaces Combo2's list with Combo1's items in the same order and selects the first one.
    ''' Combo1 is only read.
    ''' </summary>
    Public Sub loadcomboante(ByRef Combo1 As System.Windows.Forms.ComboBox, ByRef Combo2 As System.Windows.Forms.ComboBox)
        '| Remplissage de la combo2 à partir de la combo 1
        Dim i As Object
        ' Clearing first means Combo2 ends up with exactly Combo1's items, not Combo1's items
        ' added to its old list.
        Combo2.Items.Clear()
        ' BeginUpdate and EndUpdate suspend Combo2's repainting while items are added one by one,
        ' so the list redraws once at the end.
        Combo2.BeginUpdate()
        For i = 0 To Combo1.Items.Count - 1
            Combo2.Items.Add(Combo1.Items.Item(i))
        Next
        Combo2.EndUpdate()
        ' Setting SelectedIndex raises Combo2's selection events, and any exception thrown from
        ' them is discarded here. The list has already been filled by then.
        Try
            ' Index 0 exists only when there was at least one item to copy. With an empty Combo1,
            ' Combo2 stays empty and nothing is selected.
            If Combo1.Items.Count > 0 Then
                Combo2.SelectedIndex = 0
            End If
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Bolds a fixed set of labels, panels and check boxes on one form. The form is picked by its
    ''' name or by a French alias, such as "form2" or "dossier", and the same controls are used
    ''' every time. A name not listed, or "mdiform1", changes nothing.
    ''' </summary>
    Public Sub col_lib(ByVal vcol As System.Drawing.Color, ByVal mynameform As String, ByVal vbold As Boolean)

        ' With this handler, an error on any statement jumps to err_col_lib, whose Resume Next
        ' continues at the following statement. One failing control therefore does not stop the
        ' others from being bolded.
        On Error GoTo err_col_lib

        ' LCase makes the form name case-insensitive; the Case strings must stay in lower case to
        ' match.
        Select Case LCase(mynameform)
            Case "mdiform1"
            Case "form2", "dossier"
                If vbold Then
                    ' New Font(font, style) sets the style to exactly Bold, so underline or italic
                    ' the control already had is dropped. ColorTextRTF, by contrast, adds to the
                    ' existing style.
                    Form2.SSCheck_trans.Font = New System.Drawing.Font(Form2.SSCheck_trans.Font, System.Drawing.FontStyle.Bold)
                    Form2.Check3D1.Font = New System.Drawing.Font(Form2.Check3D1.Font, System.Drawing.FontStyle.Bold)
                    Form2.SSCheck4.Font = New System.Drawing.Font(Form2.SSCheck4.Font, System.Drawing.FontStyle.Bold)
                    Form2._SSPanel3_0.Font = New System.Drawing.Font(Form2._SSPanel3_0.Font, System.Drawing.FontStyle.Bold)
                    Form2._SSPanel3_1.Font = New System.Drawing.Font(Form2._SSPanel3_1.Font, System.Drawing.FontStyle.Bold)
                    Form2._SSPanel3_2.Font = New System.Drawing.Font(Form2._SSPanel3_2.Font, System.Drawing.FontStyle.Bold)
                    Form2._SSPanel3_3.Font = New System.Drawing.Font(Form2._SSPanel3_3.Font, System.Drawing.FontStyle.Bold)
                    Form2._SSPanel3_4.Font = New System.Drawing.Font(Form2._SSPanel3_4.Font, System.Drawing.FontStyle.Bold)
                    Form2._SSPanel3_5.Font = New System.Drawing.Font(Form2._SSPanel3_5.Font, System.Drawing.FontStyle.Bold)
                    Form2._SSPanel3_6.Font = New System.Drawing.Font(Form2._SSPanel3_6.Font, System.Drawing.FontStyle.Bold)
                    Form2._SSPanel3_7.Font = New System.Drawing.Font(Form2._SSPanel3_7.Font, System.Drawing.FontStyle.Bold)
                    Form2._SSPanel3_8.Font = New System.Drawing.Font(Form2._SSPanel3_8.Font, System.Drawing.FontStyle.Bold)
                    Form2._SSPanel3_9.Font = New System.Drawing.Font(Form2._SSPanel3_9.Font, System.Drawing.FontStyle.Bold)
                    Form2._SSPanel3_10.Font = New System.Drawing.Font(Form2._SSPanel3_10.Font, System.Drawing.FontStyle.Bold)
                    Form2._SSPanel3_11.Font = New System.Drawing.Font(Form2._SSPanel3_11.Font, System.Drawing.FontStyle.Bold)
                    Form2._SSPanel3_12.Font = New System.Drawing.Font(Form2._SSPanel3_12.Font, System.Drawing.FontStyle.Bold)
                    Form2._SSPanel3_13.Font = New System.Drawing.Font(Form2._SSPanel3_13.Font, System.Drawing.FontStyle.Bold)
                    Form2._SSPanel3_15.Font = New System.Drawing.Font(Form2._SSPanel3_15.Font, System.Drawing.FontStyle.Bold)
                    Form2._SSPanel3_16.Font = New System.Drawing.Font(Form2._SSPanel3_16.Font, System.Drawing.FontStyle.Bold)
                    Form2._SSPanel3_17.Font = New System.Drawing.Font(Form2._SSPanel3_17.Font, System.Drawing.FontStyle.Bold)
                    Form2.Label1.Font = New System.Drawing.Font(Form2.Label1.Font, System.Drawing.FontStyle.Bold)
                    Form2._SSPanel3_18.Font = New System.Drawing.Font(Form2._SSPanel3_18.Font, System.Drawing.FontStyle.Bold)

                    Form2.SSTab1.Font = New System.Drawing.Font(Form2.SSTab1.Font, System.Drawing.FontStyle.Bold)
                    Form2.CheckALD.Font = New System.Drawing.Font(Form2.CheckALD.Font, System.Drawing.FontStyle.Bold)
                    Form2.Checknot.Font = New System.Drawing.Font(Form2.Checknot.Font, System.Drawing.FontStyle.Bold)
                    Form2.Label8.Font = New System.Drawing.Font(Form2.Label8.Font, System.Drawing.FontStyle.Bold)
                    Form2.Label12.Font = New System.Drawing.Font(Form2.Label12.Font, System.Drawing.FontStyle.Bold)
                    Form2.Label13.Font = New System.Drawing.Font(Form2.Label13.Font, System.Drawing.FontStyle.Bold)
                End If
            Case "form3", "consultation"
                If vbold Then
                    Form3.SSPanel3.Item(0).Font = New System.Drawing.Font(Form3.SSPanel3.Item(0).Font, System.Drawing.FontStyle.Bold)
                    Form3.SSPanel3.Item(1).Font = New System.Drawing.Font(Form3.SSPanel3.Item(1).Font, System.Drawing.FontStyle.Bold)
                    Form3.SSPanel3.Item(2).Font = New System.Drawing.Font(Form3.SSPanel3.Item(2).Font, System.Drawing.FontStyle.Bold)
                    Form3.SSPanel3.Item(3).Font = New System.Drawing.Font(Form3.SSPanel3.Item(3).Font, System.Drawing.FontStyle.Bold)
                    Form3.SSPanel3.Item(4).Font = New System.Drawing.Font(Form3.SSPanel3.Item(4).Font, System.Drawing.FontStyle.Bold)
                    Form3.SSCheck1.Font = New System.Drawing.Font(Form3.SSCheck1.Font, System.Drawing.FontStyle.Bold)
                    Form3.SSCheck2.Font = New System.Drawing.Font(Form3.SSCheck2.Font, System.Drawing.FontStyle.Bold)
                    Form3.SSCheckAllait.Font = New System.Drawing.Font(Form3.SSCheckAllait.Font, System.Drawing.FontStyle.Bold)
                End If
            Case "form4ord", "ordonnance"
                If vbold Then
                    Form4ord.SSPanel3.Item(0).Font = New System.Drawing.Font(Form4ord.SSPanel3.Item(0).Font, System.Drawing.FontStyle.Bold)
                    Form4ord.SSPanel3.Item(1).Font = New System.Drawing.Font(Form4ord.SSPanel3.Item(1).Font, System.Drawing.FontStyle.Bold)
                    Form4ord.SSPanel3.Item(2).Font = New System.Drawing.Font(Form4ord.SSPanel3.Item(2).Font, System.Drawing.FontStyle.Bold)
                    Form4ord.SSPanel3.Item(3).Font = New System.Drawing.Font(Form4ord.SSPanel3.Item(3).Font, System.Drawing.FontStyle.Bold)
                    ' Set to vbold, which is always True inside this branch.
                    Form4ord.Os.FMFontBold = vbold
                End If
            Case "bio_form", "biologie"
                If vbold Then
                    Bio_Form.Label1.Font = New System.Drawing.Font(Bio_Form.Label1.Font, System.Drawing.FontStyle.Bold)
                    Bio_Form.Label3.Font = New System.Drawing.Font(Bio_Form.Label3.Font, System.Drawing.FontStyle.Bold)
                    Bio_Form.Label4.Font = New System.Drawing.Font(Bio_Form.Label4.Font, System.Drawing.FontStyle.Bold)
                    Bio_Form.Label5.Font = New System.Drawing.Font(Bio_Form.Label5.Font, System.Drawing.FontStyle.Bold)
                    Bio_Form.Label7.Font = New System.Drawing.Font(Bio_Form.Label7.Font, System.Drawing.FontStyle.Bold)
                    Bio_Form.Label8.Font = New System.Drawing.Font(Bio_Form.Label8.Font, System.Drawing.FontStyle.Bold)
                    Bio_Form.Label9.Font = New System.Drawing.Font(Bio_Form.Label9.Font, System.Drawing.FontStyle.Bold)
                    Bio_Form.Label10.Font = New System.Drawing.Font(Bio_Form.Label10.Font, System.Drawing.FontStyle.Bold)
                    Bio_Form.Label11.Font = New System.Drawing.Font(Bio_Form.Label11.Font, System.Drawing.FontStyle.Bold)
                    Bio_Form.Label12.Font = New System.Drawing.Font(Bio_Form.Label12.Font, System.Drawing.FontStyle.Bold)
                    Bio_Form.Label17.Font = New System.Drawing.Font(Bio_Form.Label17.Font, System.Drawing.FontStyle.Bold)
                    Bio_Form.Label18.Font = New System.Drawing.Font(Bio_Form.Label18.Font, System.Drawing.FontStyle.Bold)

                    Bio_Form.LblNbConsul.Font = New System.Drawing.Font(Bio_Form.LblNbConsul.Font, System.Drawing.FontStyle.Bold)
                End If
            Case "form5cer", "certificat"
                If vbold Then
                    Form5cer._SSPanel3_0.Font = New System.Drawing.Font(Form5cer._SSPanel3_0.Font, System.Drawing.FontStyle.Bold)
                    Form5cer._SSPanel3_1.Font = New System.Drawing.Font(Form5cer._SSPanel3_1.Font, System.Drawing.FontStyle.Bold)
                    Form5cer._SSPanel3_2.Font = New System.Drawing.Font(Form5cer._SSPanel3_2.Font, System.Drawing.FontStyle.Bold)
                    Form5cer.SSCheck1.Font = New System.Drawing.Font(Form5cer.SSCheck1.Font, System.Drawing.FontStyle.Bold)
                End If
            Case "form6cor", "correspondance"
                If vbold Then
                    Form6cor._SSPanel3_0.Font = New System.Drawing.Font(Form6cor._SSPanel3_0.Font, System.Drawing.FontStyle.Bold)
                    Form6cor._SSPanel3_1.Font = New System.Drawing.Font(Form6cor._SSPanel3_1.Font, System.Drawing.FontStyle.Bold)
                    Form6cor._SSPanel3_2.Font = New System.Drawing.Font(Form6cor._SSPanel3_2.Font, System.Drawing.FontStyle.Bold)
                End If
            Case "form7cou", "courrier"
                If vbold Then
                    Form7cou._Label1_0.Font = New System.Drawing.Font(Form7cou._Label1_0.Font, System.Drawing.FontStyle.Bold)

                    Form7cou._Label1_5.Font = New System.Drawing.Font(Form7cou._Label1_5.Font, System.Drawing.FontStyle.Bold)
                End If
            Case "form8cro", "cro"
                If vbold Then
                    Declaration.Form8cro._Label1_0.Font = New System.Drawing.Font(Declaration.Form8cro._Label1_0.Font, System.Drawing.FontStyle.Bold)
                    Declaration.Form8cro._Label1_5.Font = New System.Drawing.Font(Declaration.Form8cro._Label1_5.Font, System.Drawing.FontStyle.Bold)
                End If
            Case "formcptabilisation", "comptabilisation"

                If vbold Then
                    Formcptabilisation.Label2.Font = New System.Drawing.Font(Formcptabilisation.Label2.Font, System.Drawing.FontStyle.Bold)
                    Formcptabilisation.Label6.Font = New System.Drawing.Font(Formcptabilisation.Label6.Font, System.Drawing.FontStyle.Bold)

                    Formcptabilisation.Label18.Font = New System.Drawing.Font(Formcptabilisation.Label18.Font, System.Drawing.FontStyle.Bold)
                    Formcptabilisation.Label19.Font = New System.Drawing.Font(Formcptabilisation.Label19.Font, System.Drawing.FontStyle.Bold)
                    Formcptabilisation.Label7.Font = New System.Drawing.Font(Formcptabilisation.Label7.Font, System.Drawing.FontStyle.Bold)
                    Formcptabilisation.Label8.Font = New System.Drawing.Font(Formcptabilisation.Label8.Font, System.Drawing.FontStyle.Bold)
                    Formcptabilisation.Label9.Font = New System.Drawing.Font(Formcptabilisation.Label9.Font, System.Drawing.FontStyle.Bold)
                    Formcptabilisation.Label10.Font = New System.Drawing.Font(Formcptabilisation.Label10.Font, System.Drawing.FontStyle.Bold)
                    Formcptabilisation.Label12.Font = New System.Drawing.Font(Formcptabilisation.Label12.Font, System.Drawing.FontStyle.Bold)
                    Formcptabilisation.Label13.Font = New System.Drawing.Font(Formcptabilisation.Label13.Font, System.Drawing.FontStyle.Bold)
                    Formcptabilisation.Label14.Font = New System.Drawing.Font(Formcptabilisation.Label14.Font, System.Drawing.FontStyle.Bold)
                    Formcptabilisation.Label16.Font = New System.Drawing.Font(Formcptabilisation.Label16.Font, System.Drawing.FontStyle.Bold)
                    ' These three labels get Bold and Underline together; the others in this case
                    ' get Bold alone.
                    Formcptabilisation.Label15.Font = New System.Drawing.Font(Formcptabilisation.Label15.Font, System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline)
                    Formcptabilisation.Label11.Font = New System.Drawing.Font(Formcptabilisation.Label11.Font, System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline)
                    Formcptabilisation.Label1.Font = New System.Drawing.Font(Formcptabilisation.Label1.Font, System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline)
                End If
            Case "formflash", "ficheflash"

                ' There is no vbold check in this case: these two labels are bolded on every call
                ' for this form, even when vbold is False.
                Formflash.Label3.Item(6).Font = New System.Drawing.Font(Formflash.Label3.Item(6).Font, System.Drawing.FontStyle.Bold)
                Formflash.Label3.Item(0).Font = New System.Drawing.Font(Formflash.Label3.Item(0).Font, System.Drawing.FontStyle.Bold)
        End Select

        ' Exit Sub keeps normal completion from falling into the error handler below it.
        Exit Sub

err_col_lib:
        ' Resume Next returns to the statement after the one that failed, so the error is neither
        ' reported nor passed to the caller.
        Resume Next

    End Sub
End Module
