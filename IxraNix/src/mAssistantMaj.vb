Imports System.Net
Imports System.Text
Imports System.Threading
Imports System.IO
Imports System.IO.Compression
Imports System.Xml
Imports Microsoft.VisualBasic.Compatibility.VB6
''' <summary>
''' Module-level fields carry all state between the search phase and the apply phase, so the process
''' has one manifest, one applicable list and one set of progress counters, shared by every thread
''' started here.
''' </summary>
Public Module mAssistantMaj
    'thread de mise à jour
    Private assistantMajThread As Thread = Nothing
    ''' <summary>
    ''' appliquerMajFichiers adds each download thread here before starting it, and
    ''' chargerFichierThread removes its own thread when it ends; both changes take a SyncLock on
    ''' the list itself.
    ''' </summary>
    Public assistantMajFichierThreads As New List(Of Thread)
    ''' <summary>
    ''' Set by rechercherMaj and read by synchroniser, which marshals the end-of-search callback
    ''' onto this form's thread; while it is Nothing, that callback never runs.
    ''' </summary>
    Private assistantMajSynchronizingObject As System.Windows.Forms.Form = Nothing
    ''' <summary>
    ''' One entry parsed from the update manifest. It is a class, so the taille that appliquerMaj
    ''' writes lands on the same object that listeApplicables holds.
    ''' </summary>
    Public Class descriptionMaj
        ''' <summary>
        ''' Type de la mise à jour
        ''' </summary>
        ''' <remarks></remarks>
        Public type As typeMaj
        Public titre As String = ""
        Public description As String = ""
        ''' <summary>
        ''' An empty value, or one equal to nomApplication ignoring case, makes the entry apply to
        ''' this application; any other value makes majApplicable return False.
        ''' </summary>
        Public logicielConcerne As String
        ''' <summary>
        ''' Set to "1-99" by chargerFichierMaj when the attribute is absent; no method in this
        ''' module reads it afterwards.
        ''' </summary>
        Public specialite As String
        ''' <summary>
        ''' Compared as exact text with the Version column of HistoriqueMAJ to detect an update
        ''' already applied, and written to that column after success.
        ''' </summary>
        Public num_version As String
        ''' <summary>
        ''' Both bounds are converted by getLongVersion and compared inclusively; an empty string
        ''' means no bound.
        ''' </summary>
        Public versionMinLogiciel As String
        Public versionMaxLogiciel As String
        ''' <summary>
        ''' Filled by getPriorite from the numeric priorite attribute.
        ''' </summary>
        Public priorite As tPriorite
        ''' <summary>
        ''' Destination relatif à la racine de ixranix
        ''' </summary>
        ''' <remarks></remarks>
        Public destination As String
        ''' <summary>
        ''' Dans le cas d'un CD ce chemin correspond à l'image ISO.
        ''' Dans les autres cas, c'est le fichier unique à mettre à jour.
        ''' </summary>
        ''' <remarks></remarks>
        Public cheminFichier As String
        ''' <summary>
        ''' Filled by appliquerMaj from the server's Content-Length, or 0 when that lookup fails; it
        ''' presizes the download buffer.
        ''' </summary>
        Public taille As Long
    End Class

    ''' <summary>
    ''' The numeric values are never used; conversion to and from text goes through
    ''' getTypeMajFromXML and getTypeStringMajFromType, and the parser discards INCONNU entries.
    ''' </summary>
    Public Enum typeMaj
        Fichiers = 0
        CD = 1
        Logiciel = 2
        INCONNU = 3
    End Enum
    ''' <summary>
    ''' The values act as ascending thresholds: getPriorite returns the first member whose value is
    ''' at least the parsed number.
    ''' </summary>
    Public Enum tPriorite
        Mineure = 10
        Intermediaire = 20
        Majeure = 30
        Critique = 40
    End Enum
    ''' <summary>
    ''' Invoked on the thread of frmMajSynchronizingObject. CopyToMaj passes the byte count of its
    ''' latest read as the first argument, with chargement False for each chunk and True once at the
    ''' end.
    ''' </summary>
    Public Delegate Sub ProgressCallBackMethode(ByVal bytesRestant As Long, ByVal desc As descriptionMaj, ByVal chargement As Boolean)
    ''' <summary>
    ''' Replaced on every appliquerMaj call and shared by all running downloads, so reports go to
    ''' the callback given most recently.
    ''' </summary>
    Public progressFct As ProgressCallBackMethode

    ''' <summary>
    ''' Taille total de la MAJ en cours
    ''' </summary>
    ''' <remarks></remarks>
    Public tailleMajTot As Long = 0
    ''' <summary>
    ''' Etat actuel de l'avancement de la mise à jour
    ''' </summary>
    ''' <remarks></remarks>
    Public etatMajTot As Long = 0
    ''' <summary>
    ''' Indique que la fenettre d'assitant de maj est fermé
    ''' </summary>
    ''' <remarks></remarks>
    Public closed As Boolean = True
    ''' <summary>
    ''' Indique si le champs idPoste existe dans la table HistoriqueMAJ
    ''' </summary>
    ''' <remarks></remarks>
    Public champExistant As Boolean = False
    ''' <summary>
    ''' CopyToMaj marshals progress calls through this form. If it is Nothing or cannot invoke, the
    ''' resulting exception is swallowed and that report is dropped.
    ''' </summary>
    Public frmMajSynchronizingObject As System.Windows.Forms.Form = Nothing
    Public majEncours As Boolean
    ''' <summary>
    ''' Reset by rechercherMaj. It is set when the end of the period is more than 15 days past or an
    ''' applicability check throws; once set, listeApplicables stays empty or partial.
    ''' </summary>
    Public erreurMaj As Boolean = False
    Private descChargerFichier As descriptionMaj
    Public situec As Short
    Public WithEvents adrProcess As Process = Nothing

    ''' <summary>
    ''' Compared ignoring case with each entry's logiciel attribute, and passed as the first
    ''' argument to the CD installer.
    ''' </summary>
    Public nomApplication As String = "IXRANIX"

    ''' <summary>
    ''' Callers pass a 50-space buffer, then trim it and drop its last remaining character to get
    ''' the workstation id.
    ''' </summary>
    Public Declare Function Flic32c_GetSerialNumber Lib "Flic32c.DLL" (ByVal pbuf As String) As Integer

    ''' <summary>
    ''' Any failure of the size lookup, whether network, missing header or bad number, yields 0
    ''' instead of an exception.
    ''' </summary>
    Private Function getSizeMaj(ByVal desc As descriptionMaj) As Long
        Try
            Return getFileSize(getUrlFichier(desc))
        Catch ex As Exception
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Reads .value through late binding; DBNull becomes "", and any other value is converted
    ''' implicitly to String.
    ''' </summary>
    Public Function videsinull_(ByVal champbdd As Object) As String
        If IsDBNull(champbdd.value) Then
            Return ""
        End If
        Return champbdd.value
    End Function
    ''' <summary>
    ''' The match is exact and case-sensitive, so "cd" gives INCONNU. It also decodes the TYPE
    ''' column of HistoriqueMAJ, which works because getTypeStringMajFromType writes the same
    ''' strings.
    ''' </summary>
    Private Function getTypeMajFromXML(ByVal valXML As String) As typeMaj
        Select Case valXML
            Case "Logiciel"
                Return typeMaj.Logiciel
            Case "Fichiers"
                Return typeMaj.Fichiers
            Case "CD"
                Return typeMaj.CD
            Case Else
                Return typeMaj.INCONNU
        End Select
    End Function

    ''' <summary>
    ''' Reverse of getTypeMajFromXML for the values stored in HistoriqueMAJ; INCONNU is stored as
    ''' "Fichiers".
    ''' </summary>
    Private Function getTypeStringMajFromType(ByVal valType As typeMaj) As String
        Select Case valType
            Case typeMaj.Fichiers
                Return "Fichiers"
            Case typeMaj.Logiciel
                Return "Logiciel"
            Case typeMaj.CD
                Return "CD"
            Case Else
                Return "Fichiers"
        End Select
    End Function
    ''' <summary>
    ''' Empty text gives Intermediaire. Non-numeric text throws, which the per-node Try in
    ''' chargerFichierMaj turns into a skipped entry. GetValues returns the members in ascending
    ''' value order, so "5" gives Mineure, "15" gives Intermediaire (20), "40" gives Critique, and
    ''' "99" matches nothing and falls back to Critique.
    ''' </summary>
    Private Function getPriorite(ByVal valXML As String) As tPriorite
        If valXML = "" Then Return tPriorite.Intermediaire
        Dim val As Integer = Convert.ToInt32(valXML)
        For Each priorite As tPriorite In [Enum].GetValues(GetType(tPriorite))
            If val <= priorite Then
                Return priorite
            End If
        Next
        Return tPriorite.Critique
    End Function
    ''' <summary>
    ''' A missing attribute comes back as Nothing from the Attributes indexer, and this turns it
    ''' into "".
    ''' </summary>
    Public Function videSiNothingAtt(ByVal att As XmlAttribute) As String
        If att Is Nothing Then Return ""
        Return att.Value

    End Function

    '''<summary>
    '''recopie d'un stream sur un autre stream de par référence
    '''</summary>
    '''<param name="input">stream à recopier</param>
    '''<param name="output">stream sur lequel on recopie</param>
    '''<remarks>dans cette procedure on ajuste automatiquement le taille du buffer en fonction de la qualité de la connection</remarks>
    Public Sub CopyToMaj(ByRef input As Stream, ByRef output As Stream, ByRef desc As descriptionMaj, Optional ByVal chargement As Boolean = True)
        Dim bytesRead As Integer
        Dim bufferSize As Integer = 0
        Dim bufferMax As Integer = 0
        ' VB array bounds are inclusive, so this buffer holds 16385 bytes, and each later ReDim(n)
        ' likewise holds n+1 bytes.
        Dim buffer(16384) As Byte
        Dim totalBytesRead As Long = 0
        ' Ratio of a 500 ms target to the time the last write-plus-read took, clamped to 0.2..5;
        ' it scales the buffer so each chunk takes about half a second.
        Dim tauxAugemntation As Double = 1
        ' The first chunk is read before the loop, so an empty input skips the loop and only the
        ' final report is sent.
        bytesRead = input.Read(buffer, 0, buffer.Length)
        While bytesRead > 0
            Dim deb As DateTime = DateTime.Now
            output.Write(buffer, 0, bytesRead)
            ' The buffer is only resized when the ratio leaves 0.5..2. For example, a chunk that
            ' took 100 ms gives ratio 5, and 16385*5 turns the buffer into 81926 bytes. Resizing
            ' drops the contents, which is harmless because the chunk was already written above.
            If tauxAugemntation > 2 Or tauxAugemntation < 0.5 Then
                Try
                    ' bufferMax stays 0 until a ReDim throws; from then on it caps growth, and a
                    ' buffer already at or above the cap is left unchanged.
                    If bufferMax <> 0 Then
                        If tauxAugemntation * buffer.Length > bufferMax Then
                            If buffer.Length < bufferMax Then
                                ReDim buffer(bufferMax)
                            End If
                        Else
                            ReDim buffer(tauxAugemntation * buffer.Length)
                        End If
                    Else
                        ReDim buffer(tauxAugemntation * buffer.Length)
                    End If
                Catch ex As Exception
                    bufferMax = buffer.Length
                End Try
            End If
            ' The timing spans both the write above and this read. A lapse of 1 ms or less gives
            ' ratio 1, so no resize happens and there is no division by a near-zero time.
            bytesRead = input.Read(buffer, 0, buffer.Length)
            Dim temps = (DateTime.Now - deb)
            If temps.TotalMilliseconds > 1 Then
                tauxAugemntation = 500 / temps.TotalMilliseconds
            Else
                tauxAugemntation = 1
            End If
            If tauxAugemntation > 5 Then tauxAugemntation = 5
            If tauxAugemntation < 0.2 Then tauxAugemntation = 0.2
            ' Interlocked because several download threads can add to the shared etatMajTot at the
            ' same time; the final zero-byte read adds nothing.
            Interlocked.Add(etatMajTot, bytesRead)
            Dim avancement As Long = ((etatMajTot * 100) / tailleMajTot)
            If progressFct IsNot Nothing Then
                Try
                    ' Invoke blocks this thread until the form thread has run the callback. The
                    ' array supplies the three delegate arguments, and any failure is ignored so
                    ' the copy goes on.
                    frmMajSynchronizingObject.Invoke(progressFct, {bytesRead, desc, False})
                Catch ex As Exception

                End Try
            End If
        End While
        ' After the loop bytesRead is 0, so this single call with chargement True marks the end of
        ' this stream.
        If progressFct IsNot Nothing Then
            Try
                frmMajSynchronizingObject.Invoke(progressFct, {bytesRead, desc, True})
            Catch ex As Exception

            End Try

        End If


    End Sub

    '''<summary>Cette methode charge le fichier de configuration de la mise à jour dans la variable globale listeDescription</summary>
    Private Function chargerFichierMaj() As Boolean
        Dim response As HttpWebResponse = Nothing
        Dim mem As MemoryStream = Nothing
        Try
            ' The list is replaced before the request, so after any failure the method leaves it
            ' empty; entries are only added once the whole document has been parsed.
            listeDescription = New List(Of descriptionMaj)
            Dim urlFichierMaj As String = "https://www.editeur.example/Maj/_mainMajIxraNix.xml"
            ' This setting is process-wide, so it also applies to the file downloads made later
            ' through HttpWebRequest and WebClient.
            System.Net.ServicePointManager.SecurityProtocol = SecurityProtocolType.Ssl3 Or SecurityProtocolType.Tls Or SecurityProtocolType.Tls11 Or SecurityProtocolType.Tls12
            Dim request As HttpWebRequest = System.Net.HttpWebRequest.Create(urlFichierMaj)
            response = request.GetResponse()
            Dim stream As Stream = response.GetResponseStream()

            Dim listeFichier As New List(Of descriptionMaj)
            Dim listeCD As New List(Of descriptionMaj)
            Dim listeLogiciel As New List(Of descriptionMaj)

            mem = New MemoryStream()
            CopyTo(stream, mem) 'mem est un stream qui contient la fiche de MAJ

            mem.Position = 0 'retour au début du fichier
            Dim bytes() As Byte = getBytesFromStream(mem)
            Dim Text As String
            ' When the first three bytes form the UTF-8 byte order mark, they are skipped and the
            ' rest is decoded as UTF-8; otherwise the whole buffer is decoded as ISO-8859-1. A
            ' response shorter than three bytes throws here and the outer Catch returns False.
            If bytes(0) = &HEF And bytes(1) = &HBB And bytes(2) = &HBF Then
                Text = Encoding.UTF8.GetString(bytes, 3, bytes.Count - 3)
            Else
                Dim isoFiltrantFR As Encoding = Encoding.GetEncoding("iso8859-1")
                Text = isoFiltrantFR.GetString(bytes)
            End If

            Dim doc As New XmlDocument
            ' With no resolver, external resources referenced by the document are not fetched
            ' while it loads.
            doc.XmlResolver = Nothing
            doc.LoadXml(Text)
            Dim nodes As XmlNodeList = doc.ChildNodes
            ' Collects every Maj element at any depth under the root, matching the tag name
            ' case-sensitively.
            nodes = doc.DocumentElement.GetElementsByTagName("Maj")
            For Each node As XmlNode In nodes
                ' Each node has its own Try: a missing type or num attribute, or a non-numeric
                ' priorite, is logged, and only that entry is skipped.
                Try
                    Dim maj As New descriptionMaj
                    maj.type = getTypeMajFromXML(node.Attributes("type").Value)
                    If maj.type = typeMaj.INCONNU Then Continue For
                    maj.logicielConcerne = videSiNothingAtt(node.Attributes("logiciel"))
                    maj.specialite = videSiNothingAtt(node.Attributes("specialite"))
                    If maj.specialite = "" Then maj.specialite = "1-99"
                    maj.destination = videSiNothingAtt(node.Attributes("destination"))
                    maj.versionMinLogiciel = videSiNothingAtt(node.Attributes("versionMin"))
                    maj.versionMaxLogiciel = videSiNothingAtt(node.Attributes("versionMax"))
                    maj.num_version = node.Attributes("num").Value
                    maj.priorite = getPriorite(videSiNothingAtt(node.Attributes("priorite")))
                    maj.titre = videSiNothingAtt(node.Attributes("titre"))
                    maj.description = videSiNothingAtt(node.Attributes("description"))
                    ' The file path is the element's text with line feeds and tabs removed and
                    ' then trimmed again, so text spread over indented lines gives a single path.
                    maj.cheminFichier = Trim(node.InnerText)
                    maj.cheminFichier = maj.cheminFichier.Replace(vbCrLf, "")
                    maj.cheminFichier = maj.cheminFichier.Replace(vbLf, "")
                    maj.cheminFichier = maj.cheminFichier.Replace(vbTab, "")
                    maj.cheminFichier = Trim(maj.cheminFichier)
                    maj.taille = 0
                    ' Without a titre attribute, the file path serves as the displayed title.
                    If maj.titre = "" Then maj.titre = maj.cheminFichier
                    Select Case maj.type
                        Case typeMaj.Fichiers
                            listeFichier.Add(maj)
                        Case typeMaj.Logiciel
                            listeLogiciel.Add(maj)
                        Case typeMaj.CD
                            listeCD.Add(maj)
                    End Select
                Catch ex As Exception
                    Log("Erreur mise a jour : " & ex.Message & vbCrLf & ex.StackTrace)
                End Try
            Next
            'mise à jour en premier des fichiers puis du logiciel et enfin des CD
            For Each maj As descriptionMaj In listeFichier
                listeDescription.Add(maj)
            Next
            For Each maj As descriptionMaj In listeLogiciel
                listeDescription.Add(maj)
            Next
            For Each maj As descriptionMaj In listeCD
                listeDescription.Add(maj)
            Next
            mem.Close()
            response.Close()
            Return True
        Catch ex As Exception
            Log("Erreur mise a jour : " & ex.Message & vbCrLf & ex.StackTrace)
            If mem IsNot Nothing Then mem.Close()
            If response IsNot Nothing Then response.Close()
            Return False
        End Try
    End Function

    '''<summary>Cette fonction convertit un numero de version en chiffre afin de tester la completude des versions</summary>
    Private Function getLongVersion(ByVal version As String) As Long
        Dim versionLong As String = ""
        Dim cpt As Integer
        Dim tabVersion() As String = version.Split(New Char() {Convert.ToChar(".")})
        For cpt = 0 To tabVersion.Count - 1
            If cpt <= 1 And tabVersion.Count > 1 Then
                versionLong = versionLong & tabVersion(cpt).PadLeft(2, "0")
            ElseIf cpt = 2 Then
                versionLong = versionLong & tabVersion(cpt).PadLeft(5, "0")
            Else
                versionLong = versionLong & tabVersion(cpt)
            End If

        Next
        versionLong = versionLong.PadRight(9, "0")
        Return Convert.ToInt64(versionLong)
    End Function

    '''<summary>Cette methode verifie que l'ensemble des critères sont vérifié pour appliquer cette mise à jour </summary>
    Private Function majApplicable(ByVal desc As descriptionMaj) As Boolean
        Dim strsql As String
        ' Only the trimmed id, minus its last character, is used here; the function's return code
        ' is ignored.
        Dim idPoste As String = Space(50)
        Dim ret As Integer = Flic32c_GetSerialNumber(idPoste)
        idPoste = Trim(idPoste)
        If idPoste.Length > 0 Then idPoste = Left(idPoste, idPoste.Length - 1)
        ' The loop looks for an idPoste column ignoring case. When none exists, the For loop
        ' leaves Compteur one past the last index, equal to Fields.Count, which the test below
        ' detects.
        Dim Numfield As Int16 = mydb.TableDefs("HistoriqueMAJ").Fields.Count - 1
        Dim Compteur As Int16
        For Compteur = 0 To Numfield
            If LCase(mydb.TableDefs("HistoriqueMAJ").Fields.Item(Compteur).Name) = LCase("idPoste") Then
                Exit For
            End If
        Next Compteur
        If Compteur < mydb.TableDefs("HistoriqueMAJ").Fields.Count Then
            ' Only ever set to True here; appliquerMaj reads it to decide whether to fill idPoste.
            champExistant = True
            ' Keeps history rows for this workstation plus rows with no workstation; single quotes
            ' in the id are doubled for the SQL literal.
            strsql = "select * from HistoriqueMAJ WHERE idPoste Is Null OR idPoste ='" & Replace(idPoste, "'", "''") & "'"
        Else
            strsql = "select * from HistoriqueMAJ"
        End If
        Dim rs As DAO.Recordset = mydb.OpenRecordset(strsql)
        ' An entry for another application skips every check and ends in the closing False.
        If desc.logicielConcerne = "" Or desc.logicielConcerne.ToUpper = nomApplication.ToUpper Then 'application courante
            ' Uses the Major, Minor and Revision parts in the 2/2/5 layout of getLongVersion, so
            ' version 3.1 with revision 245 gives 30100245.
            Dim versionString As String = Support.Format(My.Application.Info.Version.Major, "00") & Support.Format(My.Application.Info.Version.Minor, "00") & Support.Format(My.Application.Info.Version.Revision, "00000")
            Dim versionActuelLong As Long = Convert.ToInt64(versionString)
            'vérification de la version minimale
            Dim version_min_ok As Boolean = False
            If desc.versionMinLogiciel = "" Then
                version_min_ok = True
            Else
                Dim versionMinLong As Long = getLongVersion(desc.versionMinLogiciel)
                ' Both bounds are inclusive. For example, a minimum of "3.1" (30100000) and a
                ' maximum of "3.1.300" (30100300) both accept 30100245.
                If versionActuelLong >= versionMinLong Then
                    version_min_ok = True
                End If
            End If
            If version_min_ok Then
                Dim version_max_ok As Boolean = False
                If desc.versionMaxLogiciel = "" Then
                    version_max_ok = True
                Else
                    Dim versionMaxLong As Long = getLongVersion(desc.versionMaxLogiciel)
                    If versionActuelLong <= versionMaxLong Then
                        version_max_ok = True
                    End If
                End If
                If version_max_ok Then
                    'On verifie que la maj est supérieur à la dernière maj pour ce type
                    If Not rs.EOF And Not desc.type = typeMaj.CD Then
                        rs.MoveFirst()
                        While Not rs.EOF
                            Dim type As typeMaj = getTypeMajFromXML(videsinull_(rs.Fields("TYPE")))
                            If type = desc.type Then
                                If videsinull_(rs.Fields("Version")) = desc.num_version Then
                                    rs.Close()
                                    Return False
                                End If
                            End If
                            rs.MoveNext()
                        End While
                    End If
                    rs.Close()
                    Return True
                End If
            End If

        End If
        rs.Close()
        Return False
    End Function

    ''' <summary>
    ''' Runs on the form thread. The Boolean sent by synchroniser is dropped through relaxed
    ''' delegate conversion, so the callback receives no success flag.
    ''' </summary>
    Private Sub mAssistant_thread_exited_on_form_thread()
        If retourMethode IsNot Nothing Then retourMethode()
    End Sub
    ''' <summary>
    ''' Invoke blocks the search thread until the callback has returned on the form thread; any
    ''' failure is only logged.
    ''' </summary>
    Private Sub synchroniser(ByVal res As Boolean)
        If assistantMajSynchronizingObject Is Nothing = False Then
            Try
                mAssistant_thread_exited_on_form_thread_callback = AddressOf mAssistant_thread_exited_on_form_thread
                assistantMajSynchronizingObject.Invoke(mAssistant_thread_exited_on_form_thread_callback, res)
            Catch ex As Exception
                Dim msg As String = ex.Message
                Log(msg)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Whole parsed manifest in install order, rebuilt by every chargerFichierMaj call.
    ''' </summary>
    Private listeDescription As List(Of descriptionMaj)
    ''' <summary>
    ''' Filled by rechercherMajThread; appliquerMaj removes each entry it applies successfully.
    ''' </summary>
    Public listeApplicables As List(Of descriptionMaj)
    Private retourMethode As BasicCallbackMethode
    ''' <summary>
    ''' When set, it is called right after an installer process starts, so the host can close.
    ''' </summary>
    Private quitterMethode As BasicCallbackMethode
    ''' <summary>
    ''' Set to retourChargerFichier by appliquerMajFichiers and called on each download thread once
    ''' its data is in memory.
    ''' </summary>
    Private retourMethodeMajFichiers As StreamParameterCallbackMethode
    Public Delegate Sub StreamParameterCallbackMethode(ByRef param As MemoryStream, ByVal destination As String, ByVal cheminFichier As String, ByVal desc As descriptionMaj)
    Public Delegate Sub BooleanParameterCallbackMethode(ByVal param As Boolean)
    Private mAssistant_thread_exited_on_form_thread_callback As BooleanParameterCallbackMethode
    Public Delegate Sub BasicCallbackMethode()

    ''' <summary>
    ''' Runs on the background thread. The list is created first, so the callback sees an empty list
    ''' when the manifest cannot be loaded.
    ''' </summary>
    Private Sub rechercherMajThread()
        listeApplicables = New List(Of descriptionMaj)
        'chargement du fichier de description de la mise à jour
        If chargerFichierMaj() = False Then
            synchroniser(False)
            Return
        End If
        ' If finPeriode is more than 15 days past, for example 20 days, erreurMaj is set and
        ' nothing is listed; any error while reading it is ignored.
        If maCorrespondance IsNot Nothing Then
            Try
                Dim fp As Date = maCorrespondance.finPeriode
                Dim diff As TimeSpan = DateTime.Now.Subtract(fp)
                If diff.TotalDays > 15 Then erreurMaj = True
            Catch ex As Exception

            End Try
        End If
        If Not erreurMaj Then
            Try
                ' The first exception, such as a missing HistoriqueMAJ table or version text that
                ' is not numeric, stops the loop; entries added before it are kept.
                For i = 0 To listeDescription.Count - 1
                    If majApplicable(listeDescription.Item(i)) Then
                        listeApplicables.Add(listeDescription.Item(i))
                    End If
                Next
            Catch ex As Exception
                erreurMaj = True
                Log(ex.Message)
            End Try
        End If
        ' Signals with True even when erreurMaj was set, so callers must read erreurMaj and
        ' listeApplicables themselves.
        synchroniser(True)
    End Sub
    ''' <summary>
    ''' Returns at once. Any search thread already running is aborted and given 200 ms before a new
    ''' background thread starts, and being a background thread it does not keep the process alive.
    ''' </summary>
    Public Sub rechercherMaj(ByVal retourMethodeParam As BasicCallbackMethode, ByVal assistantMajSynchronizingObjectParam As System.Windows.Forms.Form)
        erreurMaj = False
        Try
            retourMethode = retourMethodeParam
            'synchronisieObject permer de faire les update avec invoke depuis le thread de mise à jour vers le thread du Form
            assistantMajSynchronizingObject = assistantMajSynchronizingObjectParam
            If assistantMajThread IsNot Nothing Then
                assistantMajThread.Abort()
                Thread.Sleep(200)
            End If
            assistantMajThread = New Thread(New ThreadStart(AddressOf rechercherMajThread))
            assistantMajThread.IsBackground = True
            assistantMajThread.Start()
        Catch ex As Exception
            erreurMaj = True
            Log(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Runs on its own thread. The memory stream is presized to taille and CopyToMaj writes from
    ''' position 0, so its final length is the larger of taille and the bytes received.
    ''' </summary>
    Private Sub chargerFichierThread(ByVal urlFichier As String, ByVal destination As String, ByVal cheminFichier As String, descChargerFichierLoc As descriptionMaj)
        Try
            Dim request As HttpWebRequest = System.Net.HttpWebRequest.Create(urlFichier)
            Dim response As HttpWebResponse = request.GetResponse()
            Dim stream As Stream = response.GetResponseStream()
            Dim mem = New MemoryStream
            mem.SetLength(descChargerFichierLoc.taille)
            CopyToMaj(stream, mem, descChargerFichierLoc, True)
            ' The completion callback runs on this download thread, not on the form thread.
            If retourMethodeMajFichiers IsNot Nothing Then retourMethodeMajFichiers(mem, destination, cheminFichier, descChargerFichierLoc)
            response.Close()
        Catch ex As Exception
            Log(ex.Message)
        End Try
        ' Placed after the Try, so the thread leaves the list whether the download succeeded or
        ' not.
        SyncLock assistantMajFichierThreads
            assistantMajFichierThreads.Remove(Thread.CurrentThread)
        End SyncLock
    End Sub

    ''' <summary>
    ''' Only CD and Logiciel entries start a process, after a Yes/No prompt; Fichiers entries do
    ''' nothing here.
    ''' </summary>
    Private Sub lancerMajFichier(ByVal destination As String, ByVal cheminFichier As String, ByVal descChargerFichierLoc As descriptionMaj)
        Dim installPath As String = getInstallPath(destination)
        If descChargerFichierLoc.type = typeMaj.CD Then
            If MsgBox("Attention pour faire la mise à jour, IxraNix va être fermé" & vbCrLf & "Etes vous sûr de vouloir continuer ?", MsgBoxStyle.YesNo) = vbNo Then Exit Sub
            ' The CD installer runs from the most recently created subfolder of the install path,
            ' or from the fixed default folder when no subfolder was created after the initial
            ' minimum date. For example, with nomApplication IXRANIX it receives: IXRANIX 'appdir'
            ' quick 'inifile'.
            Dim VersionFisinet As String = installPath & "\_CDFM2020"
            Dim listeDirectories As String() = Directory.GetDirectories(installPath)
            Dim dateCreate As New DateTime(1900, 1, 1)
            For i = 0 To listeDirectories.Length - 1
                Dim dateDir As DateTime = Directory.GetCreationTime(listeDirectories(i))
                If dateDir.CompareTo(dateCreate) > 0 Then
                    dateCreate = dateDir
                    VersionFisinet = listeDirectories(i)
                End If
            Next
            Dim prg As New Process
            prg.StartInfo.FileName = VersionFisinet & "\fisinet8.exe"
            Dim appNomArg = nomApplication
            prg.StartInfo.Arguments = appNomArg & " '" & My.Application.Info.DirectoryPath & "' quick '" & Declaration.FileNameini & "'"
            prg.EnableRaisingEvents = False
            ' A failed start does nothing; only a successful start calls quitterMethode.
            If (prg.Start() = False) Then
                Dim fname As String = ""
            Else
                If quitterMethode IsNot Nothing Then quitterMethode()
            End If
        ElseIf descChargerFichierLoc.type = typeMaj.Logiciel Then
            If MsgBox("Attention pour faire la mise à jour, IxraNix va être fermé" & vbCrLf & "Etes vous sûr de vouloir continuer ?", MsgBoxStyle.YesNo) = vbNo Then Exit Sub
            Dim prg As New Process
            prg.StartInfo.FileName = installPath & "\" & cheminFichier
            ' A self-extracting archive ending in .7z.exe receives the -gm2 switch; any other
            ' executable starts with no arguments.
            If Strings.Right(cheminFichier, 7) = ".7z.exe" Then
                prg.StartInfo.Arguments = " -gm2"
            Else
                prg.StartInfo.Arguments = ""
            End If
            prg.EnableRaisingEvents = False
            If (prg.Start() = False) Then
                Dim fname As String = ""
            Else
                If quitterMethode IsNot Nothing Then quitterMethode()
            End If
        End If
    End Sub

    ''' <summary>
    ''' The 256-character buffer is cut at the first null character the shell writes.
    ''' </summary>
    Public Function GetSpecialFolderPath(ByVal dossier As Integer, ByVal hwnd As Integer) As String
        Dim Rep As String
        Rep = Space(256)
        SHGetSpecialFolderPath(hwnd, Rep, dossier, 0)
        GetSpecialFolderPath = Left(Rep, InStr(Rep, vbNullChar) - 1)
    End Function
    Function GetlocalappdataDir() As String
        Dim localappdataDir As String = ""
        Dim buff = Space(32000)
        Dim res As Long, EnvStr As String
        '
        '   32000 is a reasonable length to allow for
        '
        '   if exceeded, the return value is the size of the buffer
        '   and the buffer is filled (to truncation)
        '
        EnvStr = "LOCALAPPDATA"
        ' The return value is the number of characters copied, or 0 when the variable is missing,
        ' in which case the shell special folder with id &H1C is used instead.
        res = GetEnvironmentVariable(EnvStr, buff, 32000)
        If res > 0 Then
            localappdataDir = Left$(buff, res)
        Else
            localappdataDir = GetSpecialFolderPath(&H1C, 0)
        End If
        GetlocalappdataDir = localappdataDir
    End Function
    Public Function GetallusersprofileDir() As String

        Dim defaultDir As String = ""
        Dim Args, buff, EnvStr As String, N As Long
        Dim fich, dname As String
        buff = ""
        Args = Space(32000)
        EnvStr = "ALLUSERSPROFILE"
        ' Returns the ALLUSERSPROFILE value, but returns "" when Dir finds a normal file at that
        ' path.
        N = GetEnvironmentVariable(EnvStr, Args, 32000)
        If N > 0 Then buff = Left(Args, N)
        fich = Dir(buff)
        If fich <> "" Then buff = defaultDir
        GetallusersprofileDir = buff
    End Function

    Public Function GetProgramFilesDir() As String
        Return Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles)
    End Function

    ''' <summary>
    ''' Replaces a leading token, ignoring case, with a system folder and keeps the rest of the
    ''' path. For example, "%PROGRAMFILES\Tool" gives the Program Files path followed by "\Tool".
    ''' "%APPDATA" maps to the local application data folder.
    ''' </summary>
    Public Function Chemin(ByRef p) As String
        Chemin = p
        If UCase(Left(p, 8)) = "%WINDOWS" Then
            Chemin = Function_Renamed.GetWindowsDir()
            Chemin = Chemin & Right(p, Len(p) - 8)
        End If
        If UCase(Left(p, 13)) = "%PROGRAMFILES" Then
            Chemin = GetProgramFilesDir()
            Chemin = Chemin & Right(p, Len(p) - 13)
        End If
        If UCase(Left(p, 16)) = "%ALLUSERSPROFILE" Then
            Chemin = GetallusersprofileDir()
            Chemin = Chemin & Right(p, Len(p) - 16)
        End If
        If UCase(Left(p, 8)) = "%APPDATA" Then
            Chemin = GetlocalappdataDir()
            Chemin = Chemin & Right(p, Len(p) - 8)
        End If
    End Function

    ''' <summary>
    ''' Resolution order: a leading % goes through Chemin, a colon in the second character is taken
    ''' as an absolute path, and anything else is joined to the application directory, so "Data"
    ''' gives appdir\Data.
    ''' </summary>
    Public Function getInstallPath(ByVal destination As String) As String
        Dim cheminInstall As String = ""
        If Left(destination, 1) = "%" Then
            cheminInstall = Chemin(destination)
        Else
            If Mid(destination, 2, 1) = ":" Then
                cheminInstall = destination
            Else
                'soit lancement à partir source ou lancement à partir du dossier d'origine
                cheminInstall = My.Application.Info.DirectoryPath() & "\" & destination
            End If
        End If
        Return cheminInstall
    End Function
    Private Sub extraireZip(ByVal cheminZip As String, ByVal dossier As String)
        ' The root ends with a separator so that StartsWith compares whole folder names; with a
        ' root of C:\Ix, the path C:\Ix2\a does not pass.
        Dim racine As String = Path.GetFullPath(dossier).TrimEnd(Path.DirectorySeparatorChar) & Path.DirectorySeparatorChar
        Using archive As ZipArchive = ZipFile.OpenRead(cheminZip)
            For Each entree As ZipArchiveEntry In archive.Entries
                Dim cible As String = Path.GetFullPath(Path.Combine(racine, entree.FullName))
                ' Any entry that resolves outside the root aborts the extraction with an
                ' IOException; entries already extracted stay on disk.
                If Not cible.StartsWith(racine, StringComparison.OrdinalIgnoreCase) Then
                    Throw New IOException("Entrée hors du dossier d'extraction : " & entree.FullName)
                End If
                ' An entry with an empty Name is a folder entry. Files are written after their
                ' folder is created, overwriting any existing file.
                If entree.Name = "" Then
                    Directory.CreateDirectory(cible)
                Else
                    Directory.CreateDirectory(Path.GetDirectoryName(cible))
                    entree.ExtractToFile(cible, True)
                End If
            Next
        End Using
    End Sub
    ''' <summary>
    ''' Runs on the download thread and swallows every error. The file name is only the last path
    ''' segment chosen by appliquerMajFichiers, and FileMode.Create overwrites an existing file.
    ''' </summary>
    Private Sub retourChargerFichier(ByRef mem As MemoryStream, ByVal destination As String, ByVal cheminFichier As String, ByVal desc As descriptionMaj)
        Try
            mem.Position = 0
            Dim installPath As String = getInstallPath(destination)
            If IO.Directory.Exists(installPath) = False Then
                Directory.CreateDirectory(installPath)
            End If
            Dim f = New FileStream(installPath & "\" & cheminFichier, FileMode.Create)
            mem.WriteTo(f)
            f.Close()
            mem.Close()
            If System.IO.Path.GetExtension(cheminFichier) = ".zip" Then
                extraireZip(installPath & "\" & cheminFichier, installPath)
            ElseIf Strings.Right(cheminFichier, 7) = ".7z.exe" Then
                Dim prg As New Process
                prg.StartInfo.FileName = installPath & "\" & cheminFichier
                prg.StartInfo.Arguments = "-y -gm2 -InstallPath=" & installPath
                prg.EnableRaisingEvents = False
                If (prg.Start() = False) Then
                    Dim fname As String = ""
                Else
                    prg.WaitForExit()
                    If desc.type = typeMaj.CD And File.Exists(installPath & "\" & cheminFichier) = True Then
                        lancerMajFichier(destination, cheminFichier, desc)
                    End If
                End If
            End If
            If desc.type <> typeMaj.CD Then
                lancerMajFichier(destination, cheminFichier, desc)
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' A path beginning with "../" or "..\" loses those three characters and is resolved at the
    ''' site root; any other path goes under the Maj folder. For example, "../pub/a.zip" gives
    ''' root/pub/a.zip, and "lib/a.zip" gives root/Maj/lib/a.zip.
    ''' </summary>
    Private Function getUrlFichier(ByVal desc As descriptionMaj) As String
        'chargement des fichiers
        Dim chemin As String = desc.cheminFichier
        Dim urlfichier As String = "https://www.editeur.example/"
        If Left(chemin, 3) <> "../" And Left(chemin, 3) <> "..\" Then
            urlfichier &= "Maj/"
        Else
            chemin = Right(chemin, chemin.Length - 3)
        End If
        urlfichier &= chemin
        Return urlfichier
    End Function
    Private Function appliquerMajFichiers(ByVal desc As descriptionMaj) As Boolean
        Try
            Dim path As String = desc.destination
            Dim cheminFichier As String = desc.cheminFichier
            Dim installPath As String = getInstallPath(path)
            Dim urlfichier As String = getUrlFichier(desc)
            Dim descChargerFichierLoc As descriptionMaj = desc
            ' Only "/" splits the path, so "sub/a.zip" is saved as a.zip, while a path using
            ' backslashes is kept whole.
            Dim listeparamChemin As String() = cheminFichier.Split("/")
            Dim nomFichier As String = listeparamChemin(listeparamChemin.Length - 1)
            retourMethodeMajFichiers = AddressOf retourChargerFichier
            ' A CD whose file is already in the install folder is launched directly without a
            ' download, and the method returns True.
            If desc.type = typeMaj.CD And File.Exists(installPath & "\" & cheminFichier) = True Then
                lancerMajFichier(path, cheminFichier, desc)
            Else
                Try
                    ' The lambda captures this call's locals, so each thread keeps its own URL,
                    ' folder and file name; descChargerFichierLoc is the same object as desc.
                    Dim threadIns As New Thread(New ThreadStart(Sub() chargerFichierThread(urlfichier, path, nomFichier, descChargerFichierLoc)))
                    SyncLock assistantMajFichierThreads
                        assistantMajFichierThreads.Add(threadIns)
                    End SyncLock
                    threadIns.IsBackground = True
                    threadIns.Start()
                Catch ex As Exception
                    Log(ex.Message)
                End Try
                ' The download is still running when this returns: True for Fichiers and Logiciel,
                ' so appliquerMaj records them at once, and False for a CD being downloaded.
                If desc.type = typeMaj.CD Then Return False
            End If
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Splits on commas outside double quotes; the quotes toggle that mode and are dropped. For
    ''' example, a,"b,c",d gives {a, b,c, d}, and an empty string gives {""}.
    ''' </summary>
    Private Function getParametres(ByVal ligneParametres As String) As String()
        Dim parametres As New List(Of String)
        Dim exclusion As Boolean = False
        parametres.Add("")
        For i = 0 To ligneParametres.Length - 1
            If ligneParametres(i) = "," And (exclusion = False) Then
                parametres.Add("")
            ElseIf ligneParametres(i) = """" Then
                exclusion = Not exclusion
            Else
                parametres(parametres.Count - 1) &= ligneParametres(i)
            End If
        Next
        Return parametres.ToArray
    End Function

    ''' <summary>
    ''' The size lookup makes its own HTTP request before anything else, and its result is added to
    ''' tailleMajTot, which CopyToMaj uses as the total for its percentage.
    ''' </summary>
    Public Function appliquerMaj(ByVal desc As descriptionMaj, Optional ByVal retourProgress As ProgressCallBackMethode = Nothing) As Boolean
        desc.taille = getSizeMaj(desc)
        If desc.taille = 0 Then
            desc = desc
        End If
        tailleMajTot += desc.taille
        progressFct = retourProgress
        Dim res As Boolean = False
        Select Case desc.type
            Case typeMaj.Fichiers, typeMaj.CD, typeMaj.Logiciel
                res = appliquerMajFichiers(desc)
        End Select
        ' On success the entry leaves listeApplicables and a HistoriqueMAJ row is added, which
        ' makes majApplicable reject the same type and version next time, except for CDs.
        If res Then
            listeApplicables.Remove(desc)
            Dim rs As DAO.Recordset = mydb.OpenRecordset("select * from HistoriqueMAJ")
            rs.AddNew()
            rs.Fields("TYPE").Value = getTypeStringMajFromType(desc.type)
            rs.Fields("Version").Value = desc.num_version
            If champExistant Then
                Dim idPoste As String = Space(50)
                Dim ret As Integer = Flic32c_GetSerialNumber(idPoste)
                idPoste = Trim(idPoste)
                If idPoste.Length > 0 Then idPoste = Left(idPoste, idPoste.Length - 1)
                ' The workstation id is stored only when the serial-number call returns 0;
                ' otherwise an empty id is written.
                If ret = 0 Then
                    rs.Fields("idPoste").Value = idPoste
                Else
                    rs.Fields("idPoste").Value = ""
                End If
            End If
            rs.Update(1, False)
            rs.Close()
        End If
        Return res
    End Function
    ''' <summary>
    ''' Opening the stream sends the request, and only the Content-Length header is read; a missing
    ''' header throws, which getSizeMaj turns into 0.
    ''' </summary>
    Private Function getFileSize(ByVal url As String) As Long
        Using client = New WebClient()
            Using client.OpenRead(url)
                Return Long.Parse(client.ResponseHeaders("Content-Length").ToString)
            End Using
        End Using
    End Function
End Module
