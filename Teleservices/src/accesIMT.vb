' Runs the IMT query on a background thread that executes IMTservice.interrogerMedecin. appel_imt
' builds the teleservice parameters for the current application and calls AppelerIMT. AppelerIMT
' checks the patient NIRs, may initialise the Vitale card, copies card and configuration values
' into IMTservice and ServiceCommon, and starts the thread. The steps share imt_thread, methode,
' synchronizingObject and killingProcess: killImtProcess runs before each new start, and
' imt_thread_exited passes the end of the thread to the form thread, where methode runs unless a
' blocking error was recorded. In synchronous mode the caller waits up to 15 seconds and calls
' methode itself.
Option Compare Text

Imports System.Threading

Imports Teleservices.structures_publiques_cartevitale

Public Module accesIMT

    Dim WithEvents imtTimeOutTimer As System.Windows.Forms.Timer = New System.Windows.Forms.Timer


    Dim assertionPsValide As Boolean = False
    Dim assertionVitaleValide As Boolean = False

    Const DELAI_VALIDITE_ASSERTION_PS As Integer = 3600
    Const DELAI_VALIDITE_ASSERTION_VITALE As Integer = 1200


    ''' <summary>
    ''' While True, imt_thread_exited returns at once and leaves imt_thread and the callback
    ''' untouched; killImtProcess keeps it raised for the 200 ms it waits.
    ''' </summary>
    Dim killingProcess As Boolean = False

    ''' <summary>
    ''' Form on whose thread imt_thread_exited runs the callback; it is Nothing in synchronous mode,
    ''' where nothing is passed to a form.
    ''' </summary>
    Public synchronizingObject As System.Windows.Forms.Form = Nothing
    Public imt_thread As System.Threading.Thread = Nothing


    Private imt_thread_exited_on_form_thread_callback As Teleservices.Structures_publiques_services.BasicCallbackMethode
    ''' <summary>
    ''' Callback copied from parametresIMT.callbackSpecifique at each AppelerIMT call and run after
    ''' the thread ends, in either mode.
    ''' </summary>
    Private methode As Teleservices.Structures_publiques_services.BasicCallbackMethode


    ''' <summary>
    ''' Does not stop the thread itself. When a thread reference is held, it releases the TLSI mutex
    ''' and waits 200 ms with killingProcess raised.
    ''' </summary>
    Public Sub killImtProcess()
        If imt_thread IsNot Nothing Then
            killingProcess = True
            ServiceCommon.release_tlsi_mutex()
            Threading.Thread.Sleep(200)
            killingProcess = False
        End If
    End Sub

    Public Function AppelerIMT(ByRef parametresIMT As AppelTeleserviceStructure, Optional retour_imt As Teleservices.Structures_publiques_services.BasicCallbackMethode = Nothing) As Boolean
        log("Appeler IMT")
        ' initOK is reset before any early return, so a refused call leaves it False.
        IMTservice.initOK = False

        If NIR_Assure = "" And NIR_Beneficiaire = "" Then 'cas ou pat non crée en base avant création consult
            Return False
        End If

        If Not medecinIMT Is Nothing Then
            If NIR_Beneficiaire = "" Then
                If Cle_NIR_Assure = medecinIMT.nirBeneficiaire Then
                    Return False
                End If
            Else
            End If
        End If

        ' The stored NIR is the beneficiary's when one is known, otherwise the insured's.
        medecinIMT = New MTstructure
        If NIR_Beneficiaire = "" Then
            medecinIMT.nirBeneficiaire = NIR_Assure
        Else
            medecinIMT.nirBeneficiaire = NIR_Beneficiaire
        End If

        ' Overwrites the synchrone value chosen in appel_imt.
        parametresIMT.synchrone = False

        methode = parametresIMT.callbackSpecifique
        ' Releases the TLSI mutex held for any earlier thread before a new one starts.
        killImtProcess()

        ' TELTAREX never initialises the Vitale card here, whatever useVitale says.
        If nomApplication = "TELTAREX" Then
        Else

            If parametresIMT.useVitale Then
                ' An exception from card initialisation is logged and stops the query, as a False
                ' return does.
                Try
                    If Not initialiser_carte_vitale(G_resVitale, CVcompteur) Then
                        Return False
                    End If

                Catch ex As Exception
                    log("exception dans appeler IMT : " & ex.Message & " " & ex.StackTrace)
                    Return False
                End Try
            End If

        End If


        ' Set before the configuration steps; when AppelerIMT later returns False, appel_imt turns
        ' this into nonInterroge unless a blocking error was recorded.
        statutIMT_exec = statutIMTType.exec_en_cours

        If True Then

            ' Major version followed by a two-digit minor: version 5.3 gives "5.03".
            Dim versiontc = My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor.ToString("00")
            ' Eight date digits followed by the literal "0000".
            Dim dateReference As String = parametresIMT.dateReference.ToString("yyyyMMdd0000")
            ' This code only sets carte_de_test and never clears it, so it stays True for later
            ' calls once set.
            If Left(bloc1cps.Fields(2), 2) = "99" Then
                carte_de_test = True
            End If
            ' Clearing forcerAppelDuService needs both the ini key at 1 and one of the two
            ' conditions; otherwise the caller's value is kept.
            If GetPrivateProfileInt("general", "recuperationResponsesIMT", 0, structures_publiques_generales.tcecini) = 1 Then
                If encoursagrement = 1 Or carte_de_test Then
                    parametresIMT.forcerAppelDuService = False
                End If
            End If
            If Not IO.Directory.Exists(My.Application.Info.DirectoryPath & "\TLSI\") Then
                IO.Directory.CreateDirectory(My.Application.Info.DirectoryPath & "\TLSI\")
            End If
            ' Only an IOException is caught and turned into a False return; other exceptions reach
            ' the caller.
            Try
                IMTservice.useVitale = parametresIMT.useVitale
                ServiceCommon.compteur = CVcompteur
                ServiceCommon.versiontc = versiontc
                IMTservice.directCall = True
                ServiceCommon.Numerodinstancelps = ServiceCommon.getInstanceTransCAM(structures_publiques_generales.tcecini)
                IMTservice.forcerAppelDuService = parametresIMT.forcerAppelDuService
                IMTservice.frmSync = parametresIMT.synchronizingObject
                IMTservice.datereference = accesAdr.getDateText_DD_MM_YYYY_FromXMLDate(dateReference)
                IMTservice.type_Carte = bloc1cps.Fields(0)
                IMTservice.nom_Patronymique = bloc1cps.Fields(5)
                IMTservice.prenom_Usuel = bloc1cps.Fields(6)

                ServiceCommon.InitialiserServiceDeStructure(parametresIMT)

            Catch ex As IO.IOException
                Dim messageLog As String
                If ex.InnerException Is Nothing Then
                    messageLog = "exception dans appeler IMT  : " & ex.Message & " " + ex.StackTrace
                Else
                    messageLog = "exception dans appeler IMT  : " & ex.Message & " " + ex.InnerException.Message & " " & ex.StackTrace
                End If
                log(messageLog)

                Return False
            End Try

            ' With appelAuto_IMT at 0 no thread starts, yet the function still returns True.
            Dim appelAuto_IMT As Integer = GetPrivateProfileInt("general", "appelAuto_IMT", 1, structures_publiques_generales.tcecini)
            Dim appDir As String = My.Application.Info.DirectoryPath
            Dim assertioLib As String = appDir & "\TLSi_AssertionLibrary2.dll"

            If appelAuto_IMT = 1 Then
                ' A response file left by an earlier query is deleted before the new thread
                ' starts.
                If Dir(appDir & "\TLSI\IMTResponse.xml") <> "" Then
                    IO.File.Delete(appDir & "\TLSI\IMTResponse.xml")
                End If
                imt_thread = New System.Threading.Thread(AddressOf IMTservice.interrogerMedecin)
                ' A background thread does not keep the process alive when the application exits.
                imt_thread.IsBackground = True

                If parametresIMT.synchrone Then
                    ' No form is kept, so the end of the thread is not passed to a form thread;
                    ' methode is called directly below once Join returns.
                    synchronizingObject = Nothing
                    imt_thread.Start()


                    Try
                        Dim etat_attente_thread As Boolean = imt_thread.Join(15000) ' attente de la fin du thread (15s max)
                        If Not etat_attente_thread Then ' si le thread n'est pas arrivé à sa fin, on tue le process (normalement cela ne peut pas arriver.)
                            killImtProcess()
                            imt_thread.Join(100) 'ajout d'un thread.join car ce wait handle permet de s'assurer que le thread a été interrompu 
                        End If
                    Catch ex As Exception
                        Dim messageLog As String
                        If ex.InnerException Is Nothing Then
                            messageLog = "exception dans appeler IMT : " & ex.Message & " " + ex.StackTrace
                        Else
                            messageLog = "exception dans appeler IMT  : " & ex.Message & " " + ex.InnerException.Message & " " & ex.StackTrace
                        End If
                        log(messageLog)
                    End Try
                    ' Runs on the calling thread after the wait, even when the 15 s limit was
                    ' reached.
                    If Not methode Is Nothing Then
                        methode.Invoke()
                    End If
                    imt_thread = Nothing

                Else
                    ' PS fields 1 and 2 are joined to look up the assertion; the result decides
                    ' whether the timer starts.
                    assertionPsValide = ServiceCommon.IsAssertionPsValide(bloc1cps.Fields(1) & bloc1cps.Fields(2))
                    synchronizingObject = parametresIMT.synchronizingObject

                    ' retour_imt reaches interrogerMedecin as the thread argument, independently
                    ' of methode.
                    imt_thread.Start(retour_imt)


                    ' Without a valid PS assertion, no 4 s timer is started.
                    If assertionPsValide Then
                        ' on attendra au mieux 4s
                        imtTimeOutTimer.Interval = 4000
                        imtTimeOutTimer.Start()
                    End If
                End If
            End If
            Return True
        End If

    End Function

    ''' <summary>
    ''' When a form is set, runs imt_thread_exited_on_form_thread on that form's thread through
    ''' Invoke, which blocks until it returns. Whenever neither early check exits, imt_thread is
    ''' cleared at the end.
    ''' </summary>
    Private Sub imt_thread_exited()
        If imt_thread Is Nothing Then
            Exit Sub
        End If
        If killingProcess Then
            Exit Sub 'en cas de process KO (thread semi orphelin), gestion par la sub killimtthread.
        End If
        If synchronizingObject IsNot Nothing Then
            Try
                imt_thread_exited_on_form_thread_callback = New Structures_publiques_services.BasicCallbackMethode(AddressOf imt_thread_exited_on_form_thread)
                synchronizingObject.Invoke(imt_thread_exited_on_form_thread_callback)
            Catch ex As Exception
                ' An exception from Invoke, for example on a disposed form, is stored as a
                ' blocking application error instead of being thrown back to the thread.
                statutIMT_exec = statutIMTType.erreurBlocante
                erreurIMT = imtErreurType.TS_ERR_APP 'erreur inconnue dans le code IMT
                texteErreurIMT = "Erreur lors de la synchronisation du thread : " & ex.Message
            End Try
        End If
        imt_thread = Nothing
    End Sub

    Public Sub imt_thread_exited_on_form_thread()
        If Not methode Is Nothing Then
            ' The callback is skipped when a blocking error was recorded.
            If Not statutIMT_exec = statutIMTType.erreurBlocante Then
                methode.Invoke()
            End If

        End If
    End Sub

    Public Function appel_imt(ByRef parentForm As System.Windows.Forms.Form, ByRef retour_imt As Teleservices.Structures_publiques_services.BasicCallbackMethode, benec As Integer, dateReference As Date, Optional useVitale As Boolean = True) As Boolean
        log("appel_imt0")

        Dim parametres As Teleservices.AppelTeleserviceStructure = ServiceCommon.InitialiserStructureTeleservice(benec, useVitale)
        parametres.dateReference = dateReference
        parametres.synchronizingObject = parentForm
        ' Only TELTAREX gets a specific callback. For the other applications, methode stays Nothing,
        ' while retour_imt is still passed to the thread.
        If nomApplication = "TELTAREX" Then
            'appel Asynchrone
            parametres.callbackSpecifique = retour_imt
        Else
            parametres.callbackSpecifique = Nothing
        End If

        ' Only FISIWEB asks for a synchronous call here.
        If nomApplication = "FISIWEB" Then
            parametres.synchrone = True
        Else
            parametres.synchrone = False
        End If
        ' This entry point never forces the service call, and AppelerIMT can only clear this flag,
        ' not set it.
        parametres.forcerAppelDuService = False


        If Not AppelerIMT(parametres, retour_imt) Then
            ' A blocking error already recorded is kept; any other state becomes nonInterroge.
            If Not statutIMT_exec = Teleservices.Structures_publiques_services.statutIMTType.erreurBlocante Then
                statutIMT_exec = Teleservices.Structures_publiques_services.statutIMTType.nonInterroge
            End If

            Return False
        End If

        Return True

    End Function

End Module
