' Form that opens pages of a remote web portal, either in an external browser process or in a
' shared embedded web form, depending on an ini setting. Each button builds a path under baseUrl
' and passes it to openUrl, which appends nirLoc and its OID for patient pages. Callers set okNir
' and nirLoc before the form loads, because Load reads okNir to enable the patient buttons. Option
' Compare Text makes the string comparisons here case-insensitive.
Option Compare Text

Imports DMPLibrary
Imports Teleservices.structures_publiques_dmp

Public Class AccesDirect


    Public Declare Function SetWindowTextA Lib "user32.dll" (ByRef hWnd As Integer, ByVal text As String) As Boolean

    Private Shared baseUrlDebug As String = "https://wps-cps.dev1.dmp.gouv.fr/AccesDirect"
    Private Shared baseUrlRelease As String = "https://wps-cps.dmp.monespacesante.fr/AccesDirect"
    ''' <summary>
    ''' Starts at the release address and is overwritten on every Load from the debug flag; being
    ''' Shared, the choice applies to all instances.
    ''' </summary>
    Public Shared baseUrl As String = baseUrlRelease
    ''' <summary>
    ''' Shared, so every instance of this form navigates the same embedded web form.
    ''' </summary>
    Private Shared frmWeb As frmWebPS = New frmWebPS
    Public okNir As Boolean = False


    ''' <summary>
    ''' Holds the last launched browser process so openUrl can refuse a second launch while it is
    ''' still running.
    ''' </summary>
    Public WithEvents proc As Process = Nothing
    Private Sub proc_Exited(ByVal sender As Object, ByVal e As System.EventArgs) Handles proc.Exited

    End Sub
    Public nirLoc As String = ""

    ''' <summary>
    ''' When ins is empty the url is used unchanged, so pages that do not concern a patient get no
    ''' identifier segments.
    ''' </summary>
    Private Sub openUrl(ByVal url As String, Optional ByVal ins As String = "", Optional ByVal oidIns As String = "")
        Try


            If (ins.Length > 0) Then
                url = url & "/" & ins & "/" & oidIns
            End If

            Dim retour_statique As String = Space(255)
            ' The function returns the number of characters copied into the padded buffer; the
            ' default "0" selects the embedded form when the key is missing.
            Dim lngr_retour_valeur_ini As Integer = DeclareCS32.GetPrivateProfileString("DMP", "webPSType", "0", retour_statique, 250, structures_publiques_generales.Filenameini)
            ' Left trims the trailing padding so that only the exact value "1" selects the
            ' external browser.
            If Strings.Left(retour_statique, lngr_retour_valeur_ini) = "1" Then 'lance internet explorer

                If (Not proc Is Nothing) Then

                    If (Not proc.HasExited) Then

                        ' A still-running browser means this click opens nothing, not even in the
                        ' embedded form.
                        Return
                    End If
                End If

                proc = New Process
                ' Falls back to the older browser path when the first executable is absent.
                Dim fichier As String = Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles) & "\Microsoft\Edge\Application\msedge.exe"
                If Not IO.File.Exists(fichier) Then
                    fichier = Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles) & "\Internet Explorer\iexplore.exe"
                End If

                proc.StartInfo.FileName = fichier

                proc.EnableRaisingEvents = True

                proc = Process.Start(fichier, "-nomerge " & url & " --new-window -new-window --enable-features=msAllowNoMergeIEMode")

            Else
                frmWeb.url = url

                ' Navigation errors, like launch errors, end in the Catch below and are only shown
                ' to the user.
                frmWeb.navigate(False)
                frmWeb.BringToFront()

            End If

        Catch ex As Exception

            MessageBox.Show(ex.Message)
        End Try

    End Sub
    Private Sub btDMP_Click(sender As Object, e As EventArgs) Handles btDMP.Click
        openUrl(baseUrl & "/TableauDeBord")
    End Sub

    Private Sub btDMP_Patient_Click(sender As Object, e As EventArgs) Handles btDMP_Patient.Click
        openUrl(baseUrl & "/DossierPatient", nirLoc, ServicesDMP.BaseService.oidNIR)
    End Sub

    Private Sub btInfos_Click(sender As Object, e As EventArgs) Handles btInfos.Click
        openUrl(baseUrl & "/GestionDMPPatient", nirLoc, ServicesDMP.BaseService.oidNIR)
    End Sub

    Private Sub btDocuments_Click(sender As Object, e As EventArgs) Handles btDocuments.Click
        openUrl(baseUrl & "/Documents", nirLoc, ServicesDMP.BaseService.oidNIR)
    End Sub

    Private Sub btParcours_Click(sender As Object, e As EventArgs) Handles btParcours.Click
        openUrl(baseUrl & "/ParcoursDeSoins", nirLoc, ServicesDMP.BaseService.oidNIR)
    End Sub

    Private Sub btHistoriquePatient_Click(sender As Object, e As EventArgs) Handles btHistoriquePatient.Click
        openUrl(baseUrl & "/HistoriqueAcces", nirLoc, ServicesDMP.BaseService.oidNIR)
    End Sub

    Private Sub btParamPs_Click(sender As Object, e As EventArgs) Handles btParamPs.Click
        openUrl(baseUrl & "/Parametrages")
    End Sub

    Private Sub btVolontes_Click(sender As Object, e As EventArgs) Handles btVolontes.Click
        openUrl(baseUrl & "/VolontesEtDroits", nirLoc, ServicesDMP.BaseService.oidNIR)

    End Sub
    Private Sub bt_vaccins_Click(sender As Object, e As EventArgs) Handles bt_vaccins.Click
        openUrl(baseUrl & "/CarnetVaccination", nirLoc, ServicesDMP.BaseService.oidNIR)

    End Sub


    Private Sub btCreationDMP_Click(sender As Object, e As EventArgs) Handles btCreationDMP.Click

        ' Accumulates KEY=value pairs, each followed by "|", for every non-empty contact field.
        Dim stringaencoder As String = ""
        If telMobile.Length > 0 Then
            stringaencoder &= "TELMOBILE=" & telMobile & "|"
        End If
        If email.Length > 0 Then
            stringaencoder &= "EMAIL=" & email & "|"
        End If

        If adresseLigne1.Length > 0 Then
            stringaencoder &= "ADRESSE=" & adresseLigne1 & "|"
        End If
        If adresseLigne2.Length > 0 Then
            stringaencoder &= "ADRESSECOMP=" & adresseLigne2 & "|"
        End If
        If ServicesDMP.BaseService.codePostal.Length > 0 Then
            stringaencoder &= "CODEPOSTAL=" & ServicesDMP.BaseService.codePostal & "|"
        End If
        If ServicesDMP.BaseService.ville.Length > 0 Then
            stringaencoder &= "VILLE=" & ServicesDMP.BaseService.ville & "|"
        End If
        If pays.Length > 0 Then
            stringaencoder &= "PAYS=" & pays & "|"
        End If

        Dim b64 As String = ""
        If stringaencoder.Length > 0 Then
            ' Drops the trailing "|"; the Length check above guarantees at least one character.
            stringaencoder = stringaencoder.Substring(0, stringaencoder.Length - 1)
            'FIN ENCODE BASE64
            Dim stringBytes() As Byte = System.Text.Encoding.UTF8.GetBytes(stringaencoder)
            ' Example: "PAYS=FR" is 7 bytes, giving "UEFZUz1GUg=="; after the replacements and
            ' stripping the padding it becomes "UEFZUz1GUg".
            b64 = Convert.ToBase64String(stringBytes)
            ' Swapping "+" and "/" for "-" and "_" keeps the value usable as a single URL path
            ' segment.
            b64 = b64.Replace("+", "-")
            b64 = b64.Replace("/", "_")
            If b64(b64.Length - 1) = "=" Then
                b64 = b64.Substring(0, b64.Length - 1)
                If b64(b64.Length - 1) = "=" Then
                    b64 = b64.Substring(0, b64.Length - 1)
                    If b64(b64.Length - 1) = "=" Then
                        b64 = b64.Substring(0, b64.Length - 1)
                    End If
                End If
            End If
        End If
        ' With no contact data b64 stays empty and the URL ends with "/CreationDMP/".
        openUrl(baseUrl & "/CreationDMP/" & b64)
    End Sub


    Private Sub bt_fermer_Click(sender As Object, e As EventArgs) Handles bt_fermer.Click
        ' Only this form is disposed; the shared embedded form and any launched browser remain.
        Dispose()

    End Sub

    Private Sub AccesDirect_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If ServicesDMP.BaseService.debugMode Then baseUrl = baseUrlDebug Else baseUrl = baseUrlRelease

        ' The patient buttons pass nirLoc, so they are enabled only when okNir says an identifier
        ' is available.
        If okNir Then
            btDMP_Patient.Enabled = True
            btInfos.Enabled = True
            btDocuments.Enabled = True
            btHistoriquePatient.Enabled = True
            btVolontes.Enabled = True
            btParcours.Enabled = True


        Else
            btDMP_Patient.Enabled = False
            btInfos.Enabled = False
            btDocuments.Enabled = False
            btHistoriquePatient.Enabled = False
            btVolontes.Enabled = False
            btParcours.Enabled = False

        End If

    End Sub

End Class
