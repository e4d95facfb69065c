Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.IO
Imports System.Text.Json
Imports System.Net.Http
Imports System.Text
Imports Microsoft.VisualBasic.Devices.Computer
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.TabHeader
Imports Teleservices.BaseUtil
Imports Teleservices.Fisisv32

Partial Friend Class MDIForm1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Text box whose selected text is deleted at the start of every copy, whichever control is
    ''' being copied from.
    ''' </summary>
    Friend WithEvents TextBox_size As System.Windows.Forms.TextBox

#Disable Warning BC42105 ' Séquence de retour non accessible
#Disable Warning BC42106 ' Valeur empêchée de devenir une valeur de retour
    ''' <summary>
    ''' Index selects the action: 0 copies, 1 cuts and 2 pastes. The action applies to the focused
    ''' control of the active MDI child. Any other Index value only gives focus back to that
    ''' control.
    ''' </summary>
    Public Sub copcoupcol(ByRef Index As Short)
#Enable Warning BC42106 ' Valeur empêchée de devenir une valeur de retour
#Enable Warning BC42105 ' Séquence de retour non accessible
        'copie coupe colle

        Dim nomFenetre As String

        ' An active MDI child is required here. Its Name chooses which shared form instance goes
        ' into vform.
        nomFenetre = Me.ActiveMdiChild.Name
        ' Each form is matched by two names. A child with any other name ends the sub without
        ' touching the clipboard.
        Select Case nomFenetre
            Case "Form2", "fichedescriptive", "dossier"
                vform = Form2
            Case "Form3", "consultation"
                vform = Form3
            Case "Form4ord", "ordonnance"
                vform = Form4ord
            Case "Form5cer", "certificat"
                vform = Form5cer
            Case "Form7cou", "courrier"
                vform = Form7cou
            Case "Form8cro", "CRO"
                vform = Form8cro
            Case "Form6cor", "correspondance"
                vform = Form6cor
            Case "Formcptabilisation", "comptabilisation"
                vform = Formcptabilisation
            Case "Bio_Form", "biologie"
                vform = Bio_Form
            Case Else
                Exit Sub
        End Select
        ' TextBox, ComboBox and RichTextBox get the same copy, cut and paste steps. Any other
        ' focused control type reaches the empty Else and nothing happens.
        If TypeOf vform.ActiveControl Is TextBox Then                                 'TextBox
            Dim ctl As TextBox                                                              ' déclaration de l'objet de type de control activcontrol
            ctl = vform.ActiveControl
            Select Case Index
                Case 0 ' copy
                    ctl.Focus()
                    ' Assigning an empty string to SelectedText deletes the selection in
                    ' TextBox_size, not in ctl.
                    TextBox_size.SelectedText = ""
                    ' With nothing selected, the clipboard keeps its earlier content.
                    If ctl.SelectedText <> "" Then My.Computer.Clipboard.SetText(ctl.SelectedText) 'presse_papier
                Case 1 ' cut
                    ctl.Focus()
                    If ctl.SelectedText <> "" Then My.Computer.Clipboard.SetText(ctl.SelectedText) 'presse_papier
                    ' Cutting deletes the selection only after it has been copied. With nothing
                    ' selected, this assignment changes nothing.
                    ctl.SelectedText = ""
                Case 2 ' Paste
                    ctl.Focus()
                    ' The clipboard text replaces the current selection, or is inserted at the
                    ' caret when nothing is selected.
                    ctl.SelectedText = My.Computer.Clipboard.GetText 'presse_papier
            End Select
            ' Focus is set again after the action, so typing goes back into the edited control.
            ctl.Focus()
        ElseIf TypeOf vform.ActiveControl Is ComboBox Then                              'Combo_Box
            Dim ctl As ComboBox
            ctl = vform.ActiveControl
            Select Case Index
                Case 0 ' copy
                    ctl.Focus()
                    TextBox_size.SelectedText = ""
                    If ctl.SelectedText <> "" Then My.Computer.Clipboard.SetText(ctl.SelectedText) 'presse_papier
                Case 1 ' cut
                    ctl.Focus()
                    If ctl.SelectedText <> "" Then My.Computer.Clipboard.SetText(ctl.SelectedText) 'presse_papier
                    ctl.SelectedText = ""
                Case 2 ' Paste
                    ctl.Focus()
                    ctl.SelectedText = My.Computer.Clipboard.GetText 'presse_papier
            End Select
            ctl.Focus()
        ElseIf TypeOf vform.ActiveControl Is RichTextBox Then
            Dim ctl As RichTextBox
            ctl = vform.ActiveControl
            Select Case Index
                Case 0 ' copy
                    ctl.Focus()
                    TextBox_size.SelectedText = ""
                    If ctl.SelectedText <> "" Then My.Computer.Clipboard.SetText(ctl.SelectedText) 'presse_papier
                Case 1 ' cut
                    ctl.Focus()
                    If ctl.SelectedText <> "" Then My.Computer.Clipboard.SetText(ctl.SelectedText) 'presse_papier
                    ctl.SelectedText = ""
                Case 2 ' Paste
                    ctl.Focus()
                    Dim pp As String
                    pp = My.Computer.Clipboard.GetText 'presse_papier
                    ctl.SelectedText = pp
            End Select
            ctl.Focus()

        Else
        End If
    End Sub

    ''' <summary>
    ''' Reads resource strings str101, str102 and onward, in order. Each one is written to the
    ''' "Ressources" section of the ini file at pfini. The loop stops at the first string equal to
    ''' "Err326!". Any runtime error jumps to fin and also ends the sub.
    ''' </summary>
    Public Sub extraire_msg(ByRef pfini As String)
        Dim lii As Integer
        Dim vmsg As String
        On Error GoTo fin
        Dim var_numero As Integer = 100
        While True
            ' The counter starts at 100, so the first key read is "str101".
            var_numero = (var_numero) + 1
            vmsg = My.Resources.Resources.ResourceManager.GetString("str" & var_numero)
            If vmsg = "Err326!" Then Exit Sub
            ' Str adds a leading space before a positive number, so number 101 is written under
            ' the key " 101".
            lii = WritePrivateProfileString("Ressources", Str(var_numero), vmsg, pfini)
        End While
fin:
    End Sub

    Public Sub AjoutPratAssos_Click(eventSender As Object, eventArgs As EventArgs) Handles AjoutPratAssos.Click
    End Sub

    ''' <summary>
    ''' Stores the name of the active child form in varformulaire. "mdiform" is stored when there is
    ''' no child or its name cannot be read. The main window is then enabled again.
    ''' </summary>
    Private Sub MDIForm1_Activated(eventSender As Object, eventArgs As EventArgs) Handles Me.Activated
        If ActiveMdiChild Is Nothing Then
            varformulaire = "mdiform"
        Else
            Try
                varformulaire = ActiveMdiChild.Name
            Catch ex As Exception
                varformulaire = "mdiform"
            End Try
        End If
        Me.Enabled = True

    End Sub

    ''' <summary>
    ''' Opens the file in FileMode.Open and closes it at once. A missing or locked file makes a
    ''' message box show the exception text. Otherwise nothing is shown.
    ''' </summary>
    Public Sub erreurFichierExistant(fic As String)
        Try
            Dim fichier_courant As System.IO.FileStream
            fichier_courant = File.Open(fic, FileMode.Open)
            fichier_courant.Close()
        Catch EX As Exception
            MsgBox(EX.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Passes table, column, DAO type and size to CheckChamp for each listed column. A single Try
    ''' wraps every call, so the first exception skips all later checks and only logs the message
    ''' and stack trace.
    ''' </summary>
    Public Sub initNewChampsBase()

        Try
            CheckChamp(mydb, "patient", "prenoms", DAO.DataTypeEnum.dbText, 30)
            CheckChamp(mydb, "patient", "code_INSEE", DAO.DataTypeEnum.dbText, 10)
            CheckChamp(mydb, "patient", "nomUtilise", DAO.DataTypeEnum.dbText, 30)
            CheckChamp(mydb, "patient", "prenomUtilise", DAO.DataTypeEnum.dbText, 30)
            CheckChamp(mydb, "patient", "DFG", DAO.DataTypeEnum.dbInteger, 255)
            CheckChamp(mydb, "patient", "dateDFG", DAO.DataTypeEnum.dbDate, 255)
            CheckChamp(mydb, "patient", "compAuteurPhysio", DAO.DataTypeEnum.dbMemo, 255)
            CheckChamp(mydb, "patient", "dateMAJ_VSM", DAO.DataTypeEnum.dbDate, 255)
            CheckChamp(mydb, "patient", "autorisationINS", DAO.DataTypeEnum.dbMemo, 255)
            CheckChamp(mydb, "confrere", "identifiant", DAO.DataTypeEnum.dbText, 20)
            CheckChamp(mydb, "confautre", "identifiant", DAO.DataTypeEnum.dbText, 20)

        Catch EX As Exception
            Divers.Log(EX.Message + vbCrLf + EX.StackTrace)
        End Try

    End Sub

    ''' <summary>
    ''' Loads the ini paths and the physician details first. The FISISV instance is started and
    ''' frmUser.gestion_CPS called only when g_lectureCPS is set, and always in that order. Any
    ''' exception appears in a message box with its stack trace.
    ''' </summary>
    Public Sub initialisationCPS()

        Try
            recupererCheminFisisv32Ini()
            Teleservices.Fisisv32.recupererCheminTcSoinIni()
            structures_publiques_generalesVB.teleservices_dossier_patient.chargerInformationsMedecinDeIni()

            If g_lectureCPS Then
                FISISV_InitInstance()
                frmUser.gestion_CPS()
            End If
        Catch ex As Exception
            MsgBox("Erreur lecture CPS" + ex.Message + vbCrLf + ex.StackTrace)
        End Try
    End Sub

End Class
