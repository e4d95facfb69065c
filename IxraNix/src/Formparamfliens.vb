' Holds the settings form's link to the AG2035 accounting software. loadconfag2035 reads the link
' settings from the INI file named by Filenameini into the form's checkboxes, text boxes and
' combo. changeAg re-checks those fields and enables Apply only when they are complete.
' loadconfag2035 also sets the shared appnameini to "AG2035", and every read in its section uses
' that value.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports IxraNix.DiarXML
Imports System.ServiceModel
Imports System.Text.Json
Imports System.Math
Imports Vidal2.ReceiveObject
Imports System.Net.Http
Imports IxraNix.Receive

Partial Friend Class Formparamfliens
    Inherits System.Windows.Forms.Form

    Friend WithEvents _StatusBar1_Panel1 As System.Windows.Forms.Label
    Friend WithEvents StatusBar1 As System.Windows.Forms.Label
    Friend WithEvents Alertes As System.Windows.Forms.Label
    Public WithEvents Label29 As System.Windows.Forms.Label
    Public WithEvents Label31 As System.Windows.Forms.Label
    Public WithEvents Label30 As System.Windows.Forms.Label
    Public WithEvents Label32 As System.Windows.Forms.Label
    Public WithEvents text_exesave2 As System.Windows.Forms.TextBox
    Public WithEvents Checkdcispe As System.Windows.Forms.CheckBox
    Friend WithEvents Panel_libelle As System.Windows.Forms.Panel
    Friend WithEvents LBLPRODUITSEUL As System.Windows.Forms.RadioButton
    Friend WithEvents LBLCOMMEVIDAL As System.Windows.Forms.RadioButton
    Friend WithEvents LBLCOMMEBCB As System.Windows.Forms.RadioButton
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Public WithEvents Label_drive2 As System.Windows.Forms.TextBox
    Public WithEvents Label_drive As System.Windows.Forms.TextBox
    Public WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents ToolTip2 As System.Windows.Forms.ToolTip
    Public WithEvents CheckPrixBCB_U As System.Windows.Forms.CheckBox
    Public WithEvents ComboBox_temps_init As System.Windows.Forms.ComboBox
    Public WithEvents Label35 As System.Windows.Forms.Label
    Public WithEvents CheckBox_init As System.Windows.Forms.CheckBox
    Public WithEvents Check_epres_envoyer As System.Windows.Forms.CheckBox
    Public WithEvents Check_epres_traces As System.Windows.Forms.CheckBox
    Public WithEvents Check_epres_DMP As System.Windows.Forms.CheckBox
    Public WithEvents Check_eprescription As System.Windows.Forms.CheckBox
    Public WithEvents CheckSAM As System.Windows.Forms.CheckBox
    Public WithEvents LabelSam As Label
    Public WithEvents tbSAM As TextBox
    Public WithEvents CheckBoxCommentaire As CheckBox
    Public WithEvents CheckBoxMaxPrise As CheckBox
    Public WithEvents CheckBoxModePrise As CheckBox

    ''' <summary>
    ''' Apply is enabled only when Textbanque ends in "AGFSYS.INF" or "MDB", compared after UCase so
    ''' the case doesn't matter, and the path, receipts and three account fields are all non-empty.
    ''' For example, "c:\x\agfsys.inf" passes, while "c:\x\agfsys.ini" disables Apply. Cancel is
    ''' enabled whatever the result.
    ''' </summary>
    Public Sub changeAg()
        If ((UCase(Microsoft.VisualBasic.Right(Textbanque.Text, 10)) = "AGFSYS.INF") Or (UCase(Microsoft.VisualBasic.Right(Textbanque.Text, 3)) = "MDB")) And (Textchemin.Text <> "") And (Textrecette.Text <> "") And (Textcptrecette.Text <> "") And (Textcptamo.Text <> "") And (Textcptmut.Text <> "") Then
            cmdApply.Enabled = True
        Else
            cmdApply.Enabled = False
        End If

        cmdCancel.Enabled = True
    End Sub
    ''' <summary>
    ''' Writes "AG2035" into the shared appnameini before any read, so later code that reads
    ''' appnameini gets this section name.
    ''' </summary>
    Sub loadconfag2035()

        appnameini = "AG2035"
        Dim strTemp As String
        Dim intRetVal As Integer
        Dim resulttext As String
        ' Each read gets a fresh 255-space buffer with a 250-character limit. The API returns how
        ' many characters it copied, and Left keeps only those. A missing key returns 0, so the
        ' result is "".
        strTemp = Space(255)

        'LECTURE FICHIER INI
        intRetVal = GetPrivateProfileString(appnameini, "lien", "", strTemp, 250, Filenameini)

        strTemp = Microsoft.VisualBasic.Left(strTemp, intRetVal)
        ' Only the exact lowercase "yes" ticks the box. "Yes", any other text or a missing key
        ' leaves it unticked.
        If strTemp = "yes" Then
            CheckActiver.Checked = True

        Else
            CheckActiver.Checked = False

        End If
        strTemp = Space(255)
        intRetVal = GetPrivateProfileString(appnameini, "banques", "", strTemp, 250, Filenameini)
        ' Trim drops the padding spaces, then Left cuts the value to the length the API reported.
        strTemp = Trim(strTemp)
        Textbanque.Text = Microsoft.VisualBasic.Left(strTemp, intRetVal)

        'lire chemin du soft agfsys.inf
        strTemp = Space(255)
        ' The executable path is read from the "Toolbar" section, not from the AG2035 section.
        intRetVal = GetPrivateProfileString("Toolbar", "ag2035pathexe", "", strTemp, 250, Filenameini)
        strTemp = Trim(strTemp)
        Textchemin.Text = Microsoft.VisualBasic.Left(strTemp, intRetVal)

        strTemp = Space(255)
        intRetVal = GetPrivateProfileString(appnameini, "pathexport", "", strTemp, 250, Filenameini)
        strTemp = Trim(strTemp)
        Textrecette.Text = Microsoft.VisualBasic.Left(strTemp, intRetVal)

        strTemp = Space(255)
        intRetVal = GetPrivateProfileString(appnameini, "sufixe", "", strTemp, 250, Filenameini)
        strTemp = Trim(strTemp)
        Textsuf.Text = Microsoft.VisualBasic.Left(strTemp, intRetVal)

        strTemp = Space(255)
        intRetVal = GetPrivateProfileString(appnameini, "ref_sufixe", "", strTemp, 250, Filenameini)
        strTemp = Trim(strTemp)
        ref_sufixe.Text = Microsoft.VisualBasic.Left(strTemp, intRetVal)
        ' With no stored suffix, the default is "FM" plus the first character of varposte. For
        ' example, varposte "3B" gives "FM3", and an empty varposte gives "FM".
        If ref_sufixe.Text = "" Then ref_sufixe.Text = "FM" & Microsoft.VisualBasic.Left(varposte, 1)

        strTemp = Space(255)
        intRetVal = GetPrivateProfileString(appnameini, "ref_compteur", "", strTemp, 250, Filenameini)
        strTemp = Trim(strTemp)
        ref_compteur.Text = Microsoft.VisualBasic.Left(strTemp, intRetVal)
        ' With no stored counter, it starts as the five-character string "00000".
        If ref_compteur.Text = "" Then ref_compteur.Text = "00000"

        strTemp = Space(255)
        intRetVal = GetPrivateProfileString(appnameini, "cptrec", "", strTemp, 250, Filenameini)
        strTemp = Trim(strTemp)
        Textcptrecette.Text = Microsoft.VisualBasic.Left(strTemp, intRetVal)

        strTemp = Space(255)
        intRetVal = GetPrivateProfileString(appnameini, "cptAMO", "", strTemp, 250, Filenameini)
        strTemp = Trim(strTemp)
        Textcptamo.Text = Microsoft.VisualBasic.Left(strTemp, intRetVal)

        strTemp = Space(255)
        intRetVal = GetPrivateProfileString(appnameini, "cptmut", "", strTemp, 250, Filenameini)
        strTemp = Trim(strTemp)
        Textcptmut.Text = Microsoft.VisualBasic.Left(strTemp, intRetVal)

        strTemp = Space(255)
        ' Same exact "yes" rule as the "lien" key, but it sets CheckState rather than Checked.
        intRetVal = GetPrivateProfileString(appnameini, "liendde", "", strTemp, 250, Filenameini)
        strTemp = Trim(strTemp)
        resulttext = Microsoft.VisualBasic.Left(strTemp, intRetVal)
        If resulttext = "yes" Then
            Checkddeag.CheckState = System.Windows.Forms.CheckState.Checked

        Else
            Checkddeag.CheckState = System.Windows.Forms.CheckState.Unchecked

        End If


        'Lecture de la source de recette comptable par defaut
        strTemp = Space(255)
        ' The default accounting source comes from the "comptabilisation" section, key
        ' "Paramactelib".
        intRetVal = GetPrivateProfileString("comptabilisation", "Paramactelib", "", strTemp, 250, Filenameini)
        strTemp = Trim(strTemp)
        resulttext = Microsoft.VisualBasic.Left(strTemp, intRetVal)
        ' An empty value leaves the combo's selection as it was. Otherwise CInt throws on
        ' non-numeric text, and SelectedIndex throws if the number is outside the combo's item
        ' range. For example, "1" selects the second item.
        If resulttext <> "" Then
            Comboacte2035.SelectedIndex = CInt(resulttext)
        End If
    End Sub

End Class
