Option Compare Text

Imports Teleservices.structures_publiques_generalesVB.CDA
Imports Teleservices.traiterMessage
Imports System.io.Compression
Imports System.io
Imports DMPLibrary.Tools
Imports Microsoft.VisualBasic.Compatibility.VB6

Public Module OutilsCDA

    ''' <summary>
    ''' Normalises a birth date to day/month/year text. Input containing "/" is parsed and
    ''' re-formatted through the VB6 Format helper. Anything else is taken as compact yyyymmdd text,
    ''' so it must have at least 8 characters or Substring throws.
    ''' </summary>
    Public Function formatDateDeNaissanceCDA(ByVal dateNaissanceCDA As String) As String
        If dateNaissanceCDA.Contains("/") Then
            ' Both sides are rendered as eight-digit yyyymmdd text, so comparing the strings
            ' orders them by date. A date that falls after today is treated as a two-digit year
            ' placed in the wrong century.
            If Support.Format(dateNaissanceCDA, "yyyymmdd", FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) > Support.Format(Today, "yyyymmdd", FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) Then
                ' The literal "19" replaces the century. If the input is read as 15 March 2045,
                ' "20450315" is greater than today's stamp and the result is "15/03/1945".
                formatDateDeNaissanceCDA = Support.Format(dateNaissanceCDA, "dd/mm/19yy", FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
            Else
                formatDateDeNaissanceCDA = Support.Format(dateNaissanceCDA, "dd/mm/yyyy", FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
            End If


            Exit Function
        End If

        ' Reorders yyyymmdd, so "19800315" gives "15/03/1980".
        formatDateDeNaissanceCDA = dateNaissanceCDA.Substring(6, 2) + "/" + dateNaissanceCDA.Substring(4, 2) + "/" + dateNaissanceCDA.Substring(0, 4)

    End Function

    ''' <summary>
    ''' Opens the document stored for a message. Returns True when the target is a ZIP that was
    ''' extracted or a folder holding Entete.txt, even if nothing could be launched, and False
    ''' otherwise. PDFs take priority, and XDM content is only examined when no PDF was opened.
    ''' </summary>
    Public Function visualiserCDA(ByVal nomFichier As String) As Boolean
        Dim fichierZip As Boolean = False
        If Path.GetExtension(nomFichier).ToUpper = ".ZIP" Then
            If File.Exists(nomFichier) Then
                ' Fixed extraction folder, wiped first because ZipFile.ExtractToDirectory fails
                ' when a file it would write already exists. Only one archive's content is kept
                ' here at a time.
                Dim ficExtract As String = cheminInstanceApplication + "/temp/IHE_XDM_ZIP"
                If Directory.Exists(ficExtract) Then
                    Directory.Delete(ficExtract, True)
                End If
                ZipFile.ExtractToDirectory(nomFichier, ficExtract)
                ' From here on the extracted folder replaces the archive path, and fichierZip lets
                ' it qualify without an Entete.txt.
                nomFichier = ficExtract
                fichierZip = True
            End If
        End If

        ' A path that is not a folder is mapped to a sibling folder named with a "__" prefix, e.g.
        ' "C:/msg/ab12" becomes "C:/msg/__ab12". The Entete.txt check below decides whether that
        ' folder counts.
        If Not Directory.Exists(nomFichier) Then
            nomFichier = Directory.GetParent(nomFichier).FullName + "/__" + Path.GetFileName(nomFichier)
        End If

        If File.Exists(nomFichier + "/Entete.txt") Or fichierZip Then ' Verifier s'il s'agit d'un fichier

            Dim fichOuvert As Boolean = False
            ' Tester s'il y a deja un PDF
            For Each f As String In Directory.GetFiles(nomFichier)
                If Path.GetExtension(f).ToUpper = ".PDF" Then
                    Dim monTrtApp As New Process()
                    monTrtApp.StartInfo.FileName = f
                    monTrtApp.StartInfo.Arguments = ""
                    monTrtApp.EnableRaisingEvents = False
                    ' Process.Start returns False when no new process is started. That case is
                    ' reported to the user but does not stop the loop.
                    If Not monTrtApp.Start Then
                        MessageBox.Show("Impossible d'ouvrir le fichier " + f)
                    Else
                        fichOuvert = True
                    End If


                End If
            Next

            ' Falls back to the IHE XDM layout, unpacking SUBSET01 from an inner IHE_XDM.ZIP only
            ' when the folder is not already there.
            If Not fichOuvert Then  ' Tester s'il y a un FIchier CDA avec CSS

                If Not Directory.Exists(nomFichier + "/IHE_XDM/SUBSET01") Then
                    If File.Exists(nomFichier + "/IHE_XDM.ZIP") Then
                        ZipFile.ExtractToDirectory(nomFichier + "/IHE_XDM.ZIP", nomFichier)
                    End If
                End If

                If Directory.Exists(nomFichier + "/IHE_XDM/SUBSET01") Then
                    For Each fic As String In Directory.GetFiles(nomFichier + "/IHE_XDM/SUBSET01")
                        ' Option Compare Text already makes these comparisons case-insensitive,
                        ' and the metadata and signature files are never opened.
                        If Path.GetFileName(fic.ToUpper) <> "METADATA.XML" And
                            Path.GetFileName(fic.ToUpper) <> "SIGN.XML" Then

                            ' Every other file in SUBSET01 is parsed as XML, and Load throws on
                            ' content that is not well-formed.
                            Dim myXML As New Xml.XmlDocument
                            myXML.Load(fic)
                            Dim CDA As Boolean = False
                            ' Vérifier CDA - Contien Stylesheet à 1
                            For Each monNode As Xml.XmlNode In myXML.ChildNodes
                                If monNode.Name = "xml-stylesheet" Then
                                    CDA = True
                                    Exit For
                                End If
                            Next

                            ' Si CDA Exporter le CDA "Pure"
                            ' Le stylesheet n'accepte pas de gérer "/" dans le nom de fichier
                            If Not CDA Then
                                ' A document without a stylesheet is copied to a fixed temporary
                                ' name, so each such document overwrites the previous copy.
                                Dim nomFicTemp As String = cheminRessourcesApplication + "\temp\DOC00001.XML"
                                If File.Exists(nomFicTemp) Then File.Delete(nomFicTemp) ' Normalement déjà effacé !
                                File.Copy(fic, nomFicTemp)
                                fic = nomFicTemp
                                Dim fluxCDA As New FileStream(fic, FileMode.Open)
                                Dim monDocumentCDA As CDAReader.CDAFile = Nothing
                                Try
                                    ' The Finally closes the stream even when reading the CDA
                                    ' fails, so the temporary copy is not left open.
                                    monDocumentCDA = CDAReader.getBinaryFileFromCDA(fluxCDA)
                                Finally
                                    fluxCDA.Close()
                                End Try
                                ' The embedded payload is written as "Fic" plus an extension
                                ' derived from its declared type, and that exported file is
                                ' launched instead of the XML.
                                Dim nomFic As String = cheminRessourcesApplication + "/temp/" + "Fic" + DMPLibrary.ServicesDMP.XDSDocumentBaseService.getExtensionFromType(monDocumentCDA.typeFichier)
                                StreamUtil.ExporterDataDansFichier(monDocumentCDA.contenuFichier, nomFic)
                                fic = nomFic
                            ElseIf Path.GetExtension(fic).ToUpper <> ".XML" Then
                                Continue For
                            End If

                            Dim monTrtApp As New Process()
                            monTrtApp.StartInfo.FileName = fic
                            monTrtApp.StartInfo.Arguments = ""
                            monTrtApp.EnableRaisingEvents = False
                            If Not monTrtApp.Start Then
                                MessageBox.Show("Impossible d'ouvrir le fichier " + fic)
                            Else
                                fichOuvert = True
                            End If
                        End If
                    Next
                End If
            End If

            ' Reached whenever the folder qualified, whatever the launches did.
            Return True
        End If

        Return False

    End Function

    ''' <summary>
    ''' Derives surname, first name and birth date from entry 2 of the header array. The entry is
    ''' split on spaces and underscores and read right to left: the birth date as the last token,
    ''' then first-name words, then surname words. The token at index 0 is never taken into either
    ''' name.
    ''' </summary>
    Public Function getInformationsPatientStandard(ByRef splEntete() As String) As Structures_publiques_services.INDIVIDU_INS
        Dim nom As String = ""
        Dim prenom As String = ""
        Dim dateNaissance As String = ""

        Dim w() As String = splEntete(2).Split(" _".ToCharArray)
        Dim indW As Integer = w.Length - 1
        dateNaissance = w(indW)

        ' A token that IsDate accepts is kept as it is. An 8-digit numeric token is reordered from
        ' yyyymmdd to dd/mm/yyyy and kept only if the result is a valid date. In both kept cases
        ' indW moves left past it; otherwise the date is empty and the token stays available as a
        ' name word.
        If Not IsDate(dateNaissance) Then
            If IsNumeric(dateNaissance) And dateNaissance.Length = 8 Then
                Dim dtstr = Microsoft.VisualBasic.Right(dateNaissance, 2) & "/" & Microsoft.VisualBasic.Mid(dateNaissance, 5, 2) & "/" & Microsoft.VisualBasic.Left(dateNaissance, 4)
                If IsDate(dtstr) Then
                    dateNaissance = dtstr
                    indW -= 1
                Else
                    dateNaissance = ""
                End If
            Else
                dateNaissance = ""
            End If
        Else
            indW -= 1
        End If
        ' Trace for "CR DUPONT Jean 19800315", with IsDate rejecting the raw token: the date
        ' becomes "15/03/1980", indW is 2 and mot is "Jean".
        Dim mot = If(indW >= 0, w(indW), "")
        ' Each pass prepends mot to prenom and then loads the next word to the left. The loop
        ' stops at the first word that StrComp finds equal to its uppercased form. In the trace,
        ' "Jean" goes to prenom and "DUPONT" stops the loop with indW at 1.
        While True
            indW -= 1
            If indW < 0 Then Exit While
            prenom = mot + " " + prenom
            prenom = prenom.Trim
            mot = w(indW)
            If StrComp(mot, mot.ToUpper) = 0 Then
                ' If nothing has been collected yet (e.g. the previous word was an empty token
                ' from doubled separators), the stopping word itself becomes the first name and is
                ' consumed.
                If prenom.Length = 0 Then
                    indW -= 1
                    prenom = mot
                End If
                Exit While
            End If
        End While
        prenom = Trim(prenom)
        ' Surname collection walks left from the stopping word until a word differs from its
        ' uppercased form or the start is reached. In the trace, "DUPONT" is added, the walk then
        ' runs past index 0, and nom is "DUPONT". When the first-name scan already reached the
        ' start, the first name is reused as the surname.
        If indW > 0 Then
            mot = w(indW)
            While True
                indW -= 1
                If indW < 0 Then Exit While
                nom = mot + " " + nom
                mot = w(indW)
                If StrComp(mot, mot.ToUpper) <> 0 Then
                    Exit While
                End If
            End While
            nom = Trim(nom)
        Else
            nom = prenom
        End If

        Dim texteAvantNA As String = "Document De"
        ' Names are blanked when "Document De" is found after position 0 and the phrase, both
        ' names and their separators cover all but fewer than 5 of the characters from the phrase
        ' to the end. In other words, the words read as names are the ones directly following that
        ' phrase.
        If splEntete(2).Length > nom.Length + prenom.Length + 2 + texteAvantNA.Length + 2 Then
            ' 2 car "_ " supplémentaire
            Dim indNA As Integer = splEntete(2).IndexOf(texteAvantNA, StringComparison.InvariantCultureIgnoreCase)
            If indNA > 0 And (splEntete(2).Length - nom.Length - prenom.Length - texteAvantNA.Length - 2) - indNA < 5 Then
                nom = ""
                prenom = ""
            End If
        End If
        ' Only these three fields are set on the returned record.
        getInformationsPatientStandard = New Structures_publiques_services.INDIVIDU_INS
        getInformationsPatientStandard.nom_naissance = nom
        getInformationsPatientStandard.prenom = prenom
        getInformationsPatientStandard.DateNaissance = dateNaissance
    End Function

    ''' <summary>
    ''' Chooses where patient identity comes from: the CDA currently loaded, an INS lookup for
    ''' patient mailbox addresses, or header parsing that depends on mail domains in entry 1 and
    ''' markers in entry 2. Because the array is ByRef, entry 2 may be changed in place for the
    ''' caller.
    ''' </summary>
    Public Function getInformationsPatient(ByRef splEntete() As String) As Structures_publiques_services.INDIVIDU_INS
        Dim nom As String = ""
        Dim prenom As String = ""
        Dim dateNaissance As String = ""
        Dim nomUtilise As String = ""
        Dim sexe As String = ""
        Dim lieuNaissance As String = ""

        ' A loaded CDA wins over every header rule, and it is the only source that fills the used
        ' name, sex and birthplace.
        If Not CDAEnCours Is Nothing Then
            nom = CDAEnCours.patient.nom
            prenom = CDAEnCours.patient.prenom
            dateNaissance = CDAEnCours.patient.dateNaissanceStr
            nomUtilise = CDAEnCours.patient.nomUtilise
            sexe = CDAEnCours.patient.sexe
            lieuNaissance = CDAEnCours.patient.lieuNaissance

        ElseIf splEntete(1).ToUpper.Contains("PATIENT.MSSANTE.FR") Then
            ' The part before "@" is used as an INS only when it is numeric. Otherwise no branch
            ' fills anything, and the record built below has empty fields.
            Dim identModeXXX As String = splEntete(1).Split("@"c)(0)
            If IsNumeric(identModeXXX) Then
                Dim monPatientLues As Structures_publiques_services.INDIVIDU_INS = structures_publiques_generalesVB.teleservices_lib_dmp.getIndividusINSDeINS(identModeXXX)
                ' The lookup fills prenoms; copying it into prenom lets callers read the same
                ' field as with the other branches.
                monPatientLues.prenom = monPatientLues.prenoms
                Return monPatientLues
            End If
        Else
            ' Line feeds are stripped from entry 2 in the caller's array as well.
            splEntete(2) = splEntete(2).Replace(vbLf, "")
            If splEntete(2).Contains("HNET.1/MSG/") Then
                ' A voir si le chevronnage est utile
                ' Le rappeler alors sur le texte vers le chevron
                Dim titre = splEntete(2).Replace("HNET.1/MSG/", "")
                ' When the XDM marker appears after the start, entry 2 is cut to begin at it, so
                ' words before the marker cannot be read as names. Both branches then use the
                ' standard parser.
                Dim chevron As Integer = splEntete(2).IndexOf("XDM/1.0/DDM+")
                If chevron > 0 Then
                    splEntete(2) = splEntete(2).Substring(chevron)
                    Return getInformationsPatientStandard(splEntete)
                Else
                    Return getInformationsPatientStandard(splEntete)
                End If
            ElseIf splEntete(1).ToUpper.Contains("@APHP.MSSANTE.FR") Then
                Dim i As Integer
                For i = 4 To splEntete.Length - 1
                    Dim ch1 As String = "Nom du patient : "
                    Dim ch2 As String = "Prénom du patient"
                    Dim ch3 As String = "Date de naissance :"
                    splEntete(i) = splEntete(i).Replace(vbLf, "")
                    ' ch3 is the longest label, so skipping shorter lines keeps the Substring
                    ' calls below in range. Label tests are case-insensitive under Option Compare
                    ' Text, and only lines from index 4 on are scanned.
                    If splEntete(i).Length < ch3.Length Then Continue For
                    ' A later line with the same label overwrites the earlier value.
                    If splEntete(i).Substring(0, ch1.Length) = ch1 Then
                        nom = splEntete(i).Substring(ch1.Length, splEntete(i).Length - ch1.Length)
                        ' ici l'encodage se retrouve aussi
                        ' A voir si la case est correctement traitée
                        nom = nom.Replace("=09", "")
                    ElseIf splEntete(i).Substring(0, ch2.Length) = ch2 Then
                        prenom = splEntete(i).Substring(ch2.Length, splEntete(i).Length - ch2.Length)
                        prenom = Trim(prenom)

                        ' The first-name label has no colon, so a leading ":" left after trimming
                        ' is dropped.
                        If prenom(0) = ":" Then
                            prenom = prenom.Substring(1, prenom.Length - 1)
                            prenom = Trim(prenom)
                        End If
                        prenom = prenom.Replace("=09", "")
                    ElseIf splEntete(i).Substring(0, ch3.Length) = ch3 Then
                        dateNaissance = splEntete(i).Substring(ch3.Length, splEntete(i).Length - ch3.Length)
                        ' ici l'encodage se retrouve aussi
                        ' A voir si la case est correctement traitée
                        dateNaissance = dateNaissance.Replace("=09", "")
                    End If
                Next
                ' Tabs are removed here, whether they were literal or encoded as the
                ' quoted-printable "=09" stripped above.
                nom = nom.Replace(vbTab, "")
                prenom = prenom.Replace(vbTab, "")
                dateNaissance = dateNaissance.Replace(vbTab, "")

            ElseIf splEntete(2).Contains("XDM/1.0/DDM+") Then
                ' A subject with the XDM marker but no HNET prefix goes straight to the standard
                ' parser, without being cut.
                Return getInformationsPatientStandard(splEntete)

            ElseIf splEntete(1).ToUpper.Contains("@LIFEN.MSSANTE.FR") Or splEntete(1).ToUpper.Contains("NOREPLY_LIFEN@") Then
                ' Only the text before the first "-" of entry 2 is used. Its space-separated words
                ' go to nom while StrComp finds each one equal to its uppercased form; the first
                ' word that differs starts prenom, along with every word after it.
                Dim nomprenom As String = splEntete(2).Split("-"c)(0)
                nomprenom = nomprenom.Replace(vbLf, "")
                Dim t() = nomprenom.Split(" "c)
                Dim i As Integer = 0
                While i < t.Length
                    If StrComp(t(i).ToUpper, t(i)) <> 0 Then Exit While
                    nom &= " " & t(i)

                    i += 1
                    If i >= t.Length Then Exit While
                End While
                ' The remaining words, including empty tokens from doubled spaces, are joined into
                ' prenom and trimmed below.
                While i < t.Length
                    prenom &= " " & t(i)
                    i += 1
                End While
                nom = Trim(nom)
                prenom = Trim(prenom)
            Else
                ' Any other sender falls back to the standard parser.
                Return getInformationsPatientStandard(splEntete)
            End If

        End If
        ' Fields that the chosen branch did not fill stay empty strings.
        getInformationsPatient = New Structures_publiques_services.INDIVIDU_INS
        getInformationsPatient.nom_naissance = nom
        getInformationsPatient.prenom = prenom
        getInformationsPatient.DateNaissance = dateNaissance
        getInformationsPatient.nom_utilise = nomUtilise
        getInformationsPatient.sexe = sexe
        getInformationsPatient.LieuNaissance = lieuNaissance

    End Function
End Module
