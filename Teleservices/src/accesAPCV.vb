' Authenticates with the ApCV and signs invoices with it. appelAUTH_APCV checks the ini switch and
' keeps the token in _tokenVitale. It sets benec to ApCV, prepares the shared teleservice
' structure and instance id, then passes the token to ApcvService.AuthentifierAPCV.
' appel_signatureAPCV prepares the same structure, builds a FactureAPCV and signs it while
' ApcvService.lastContextAPCV is still valid. On failure or expiry it offers a new authentication
' with the stored token and signs once more, so it depends on the benec and _tokenVitale values
' this module stores.
Imports System.DirectoryServices.Protocols.ExtendedRequest
Imports System.IO
Imports System.Net.Mail
Imports System.Windows.Forms

Imports Consultation
Imports Teleservices.interface_generale
Imports Teleservices.structures_publiques_generalesVB
Imports gestion_patient
Imports Teleservices.ServiceSignAPCV
Imports Teleservices.structures_publiques_cartevitale
Imports TLSi_AssertionLibrary2.AssertionLib

Public Module accesAPCV

    ''' <summary>
    ''' Token from the last appelAUTH_APCV call; appel_signatureAPCV passes it back when the user
    ''' chooses to authenticate again.
    ''' </summary>
    Public _tokenVitale As String = ""

    Public Enum CodeStatutSignerVitaleTypeComprehensible
        OK
        ContexteNonValide
        NIR_OD_Incoherent
        MarquageIncoherent
        NombreMaximalDeFactureAtteint
    End Enum


    Public Sub appelAUTH_APCV(tokenVitale As String, Optional ByVal parentForm As System.Windows.Forms.Form = Nothing, Optional ByVal retour_apcv As Teleservices.Structures_publiques_services.BasicCallbackMethode = Nothing, Optional ByVal sansRetour As Boolean = False, Optional reconnect As Boolean = False)
        ' Defaults to 1 when the key is absent, so ApCV calls stay allowed unless the ini file
        ' sets 0.
        Dim appel_APCV As Integer = GetPrivateProfileInt("general", "appel_APCV", 1, structures_publiques_generales.tcecini)
        Dim repertoire_tlsi As String = My.Application.Info.DirectoryPath & "\TLSI"
        If Not Directory.Exists(repertoire_tlsi) Then Directory.CreateDirectory(repertoire_tlsi)
        If appel_APCV = 0 Then
            teleservices_librairie.afficherPopUp("APCV non Activé, veuillez activer l'APCV avec le support technique avant de l'utiliser", PopupErreurType.AppelImpossible, "")
            Exit Sub
        End If

        _tokenVitale = tokenVitale
        benec = TeletransmissionType.ApCV
        Dim parametresAPCV As AppelTeleserviceStructure = New AppelTeleserviceStructure()
        parametresAPCV = ServiceCommon.InitialiserStructureTeleservice(benec, False)
        ServiceCommon.InitialiserServiceDeStructure(parametresAPCV)
        ServiceCommon.Numerodinstancelps = ServiceCommon.getInstanceTransCAM(structures_publiques_generales.tcecini)
        ApcvService.AuthentifierAPCV(tokenVitale, sansRetour, reconnect)
    End Sub

    Public Function appel_signatureAPCV(
                                       dateFac As Date,
                                       montantFac As Decimal,
                                       montantPaye As Decimal,
                                       numeroFac As Integer,
                                       numeroAMC As String,
                                       donneeFSE As Byte(),
                                       donneeDRE As Byte(),
                                       ByVal prest As List(Of Tuple(Of String, Double, Date))
                                       ) As ServiceSignAPCV.SignatureFactureType
        Dim parametresAPCV As AppelTeleserviceStructure = New AppelTeleserviceStructure()
        parametresAPCV = ServiceCommon.InitialiserStructureTeleservice(benec, False)
        ServiceCommon.InitialiserServiceDeStructure(parametresAPCV)
        ServiceCommon.Numerodinstancelps = ServiceCommon.getInstanceTransCAM(structures_publiques_generales.tcecini)

        Dim facture As New FactureAPCV
        facture.dateFacture = dateFac
        facture.montantFacture = montantFac
        facture.montantPaye = montantPaye
        ' Str puts a leading space before a positive number, Trim removes it and PadLeft fills to
        ' nine characters: 42 gives " 42", then "42", then "000000042".
        facture.numeroFacture = Trim(Str(numeroFac)).PadLeft(9, "0")
        facture.numeroAMC = numeroAMC
        facture.donneeDRE = donneeDRE
        facture.donneeFSE = donneeFSE
        facture.prest = prest
        Dim recommencerAuth As Boolean = False
        Dim resultat As SignerVitaleRepType = Nothing

        ' Signs only while DateFinValidite lies later than the current UTC time; a zero or
        ' negative second count goes to the expired-data prompt.
        If DateDiff(DateInterval.Second, Date.UtcNow, ApcvService.lastContextAPCV.DateFinValidite) > 0 Then
            resultat = ApcvService.SignerAPCV(facture)
            ' A Nothing result followed by a No answer falls through to the end and returns
            ' Nothing.
            If resultat Is Nothing Then
                If MsgBox("Erreur Inconnue, voulez vous recommencer l'authentification ?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    recommencerAuth = True
                End If
            Else
                ' For this status and for Item1 below, a No answer returns Nothing at once; any
                ' other status code returns its SignatureFacture without a prompt.
                If resultat.CodeStatut = ServiceSignAPCV.CodeStatutSignerVitaleType.Item4 Then
                    If MsgBox("Nombre de signatures maximales autorisées atteint, voulez vous recommencer l'authentification ?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                        recommencerAuth = True
                    Else
                        Return Nothing
                    End If
                End If
                If resultat.CodeStatut = ServiceSignAPCV.CodeStatutSignerVitaleType.Item1 Then
                    If MsgBox("Contexte Non valide, voulez vous recommencer l'authentification ?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                        recommencerAuth = True
                    Else
                        Return Nothing
                    End If
                End If
            End If
        Else
            If MsgBox("Données de l'ApCV périmées, voulez vous recommencer l'authentification ?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                recommencerAuth = True
            End If
        End If

        ' After a successful dialog, the stored token is authenticated again with sansRetour True
        ' and the invoice is signed a second time. That second result is checked only for Nothing,
        ' not for its status.
        If recommencerAuth Then
            Dim frmAuthApcv = New FrmAuthentificationAppliCarteVitale
            frmAuthApcv.ShowDialog()
            If frmAuthApcv.succes Then
                appelAUTH_APCV(_tokenVitale, , , True)
                resultat = ApcvService.SignerAPCV(facture)
            Else
                Return Nothing
            End If
        End If

        If resultat Is Nothing Then
            Return Nothing
        Else
            Return resultat.SignatureFacture
        End If
    End Function

End Module
