''' <summary>
''' Starting the ADRi query (the patient's rights) for a Vitale beneficiary or the current patient,
''' as accesIMT does for IMTi.
''' </summary>
Public Module accesAdr

    ''' <summary>
    ''' "yyyyMMdd..." or "yyyy-MM-dd..." as "dd/MM/yyyy"; other texts pass unchanged.
    ''' </summary>
    Public Function getDateText_DD_MM_YYYY_FromXMLDate(ByVal dateXml As String) As String
        ' Trimmed first, so leading blanks do not shift the fixed character positions read below.
        Dim s As String = Trim(fonctionsCommunes.videsinothing(dateXml))
        ' A dash at index 4 marks the dashed form, so "2001-02-03T10:00" gives "03/02/2001". This
        ' test runs first, so dashed text never reaches the digit test.
        If s.Length >= 10 AndAlso s.Substring(4, 1) = "-" Then Return s.Substring(8, 2) & "/" & s.Substring(5, 2) & "/" & s.Substring(0, 4)
        ' Only the first 8 characters must be numeric, so "20010203123000" gives "03/02/2001".
        If s.Length >= 8 AndAlso IsNumeric(s.Substring(0, 8)) Then Return s.Substring(6, 2) & "/" & s.Substring(4, 2) & "/" & s.Substring(0, 4)
        ' Shorter or unrecognised text comes back trimmed, not reformatted.
        Return s
    End Function

    ''' <summary>
    ''' Asks the patient's rights at dateReference for beneficiary benec, then runs retour_adr.
    ''' </summary>
    Public Function appel_adr(ByVal parentForm As Form, ByVal retour_adr As BasicCallbackMethode, ByVal benec As Integer, ByVal dateReference As Date, ByVal useVitale As Boolean) As Boolean
        Try
            Dim parametres As AppelTeleserviceStructure = ServiceCommon.InitialiserStructureTeleservice(benec, useVitale)
            ' The service is set up from the structure just built for benec and useVitale, before
            ' any AdrService call.
            ServiceCommon.InitialiserServiceDeStructure(parametres)
            ServiceCommon.Numerodinstancelps = ServiceCommon.getInstanceTransCAM(structures_publiques_generales.tcecini)
            AdrService.useVitale = useVitale
            AdrService.directCall = True
            ' The settings must be in place before ADR_Service runs, since it reads them from
            ' AdrService.
            AdrService.dateReference = dateReference.ToString("dd/MM/yyyy")
            AdrService.ADR_Service("")
            ' The answer is read from this file in the instance folder; if the file is absent,
            ' ADR_infos becomes an empty address.
            lireAdresse(CommonServices.cheminInstanceApplication & "/TLSI/ADRResponse.xml")
            If retour_adr IsNot Nothing Then
                If parentForm IsNot Nothing AndAlso parentForm.IsHandleCreated Then
                    ' Invoke runs the callback on the form's UI thread; without a handle it runs
                    ' on the calling thread.
                    parentForm.Invoke(retour_adr)
                Else
                    retour_adr.Invoke()
                End If
            End If
            ' True means only that nothing threw; the answer's content is not checked.
            Return True
        Catch ex As Exception
            OutilsCommunication.Log("appel_adr : " & ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Takes the insured's address of an ADRi answer into structures_publiques_cartevitale.ADR_infos
    ''' (left empty when the answer has none).
    ''' </summary>
    Public Sub lireAdresse(ByVal fichier As String)
        Dim adr As New structures_publiques_cartevitale.ADRInfos
        Try
            If IO.File.Exists(fichier) Then
                Dim doc As New Xml.XmlDocument
                doc.Load(fichier)
                For Each n As Xml.XmlNode In doc.GetElementsByTagName("*")
                    ' Only leaf elements holding a single text node can supply a value.
                    If n.ChildNodes.Count <> 1 OrElse n.FirstChild.NodeType <> Xml.XmlNodeType.Text Then Continue For
                    Dim nom As String = n.LocalName.ToLower()
                    ' Each field keeps its first match; names are lower-cased and matched by
                    ' substring, so "CodePostal" fills codePostal.
                    If adr.adresse_ligne1.Length = 0 AndAlso nom.Contains("ligne1") Then adr.adresse_ligne1 = n.InnerText.Trim()
                    If adr.rue.Length = 0 AndAlso (nom.Contains("voie") OrElse nom.Contains("rue")) Then adr.rue = n.InnerText.Trim()
                    If adr.codePostal.Length = 0 AndAlso nom.Contains("codepostal") Then adr.codePostal = n.InnerText.Trim()
                    If adr.ville.Length = 0 AndAlso (nom.Contains("localite") OrElse nom.Contains("ville") OrElse nom.Contains("commune")) Then adr.ville = n.InnerText.Trim()
                Next
            End If
        Catch ex As Exception
            OutilsCommunication.Log("lireAdresse : " & ex.Message)
        End Try
        ' Outside the Try, so ADR_infos is replaced even after an error, with whatever fields were
        ' found.
        structures_publiques_cartevitale.ADR_infos = adr
    End Sub

End Module
