' Connects the program to the DMP service and prepares the PDFs it sends there. InitDMP starts the
' DMP layer and checks that fisisv32.ini is present. Envoyer_vers_DMP_commun turns an RTF letter
' into the shared temporary PDF, optionally stamps it through ajoutInsPDF and converts it to
' PDF/A, then either hands it to the DMP interface or queues it as a CDA document. That send works
' through the shared DMP.dmp object, setting its parameters before asking it to prepare and queue
' the send. creerAlim builds a sending object filled with the doctor's details from the INI file,
' and ajouteTextePatient draws a patient identity block onto a PDF page.
Imports System.IO
Imports System.Text
Imports System.Xml
Imports DMPLibrary
Imports DMPLibrary.ServicesDMP
Imports iText.IO.Image
Imports iText.Kernel.Pdf
Imports iText.Layout
Imports iText.Layout.Properties
Imports Teleservices
Imports System.Drawing.Imaging
Imports iText.Layout.Element

Module mCommunication

    ''' <summary>
    ''' Returns True only when the DMP layer starts and fisisv32.ini exists in one of three places;
    ''' every failure path shows a message and returns False.
    ''' </summary>
    Public Function InitDMP() As Boolean
        Dim initOK As Boolean = False
        Try
            Dim I As Long
            ' Pumps pending window messages 100 times before the DMP calls, which block the UI
            ' thread.
            For I = 1 To 100
                System.Windows.Forms.Application.DoEvents()
            Next
            DMP.dmp.setDMPParameter("lps_nom", "IXRANIX")
            DMP.dmpInterface.InitialiserDMP(Filenameini, False, mydb, "")
            ' Success is read from ccmLance after InitialiserDMP, not from a return value; an
            ' exception leaves initOK False.
            initOK = ccmLance
        Catch ex As Exception
            Divers.HideStaticMessageDialog()
            MsgBox("Initialisation DMP impossible !  ... Désactivation du lien DMP" & vbCrLf & ex.Message, MsgBoxStyle.Information)
        End Try
        If initOK Then
            ' Checked locations in order: c:\fisi, the Windows folder, then the per-user
            ' VirtualStore copy of the Windows folder.
            If Not (File.Exists("c:\fisi\fisisv32.ini") OrElse File.Exists(System.Environment.GetFolderPath(Environment.SpecialFolder.Windows) & "\fisisv32.ini") OrElse File.Exists(System.Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\Virtualstore\windows\fisisv32.ini")) Then
                initOK = False
                MsgBox("Initialisation DMP impossible !  ... Désactivation du lien DMP", MsgBoxStyle.Information, "Fichier 'fisisv32.ini' non installé.")
            End If
        Else
            MsgBox("Initialisation DMP impossible !  ... Désactivation du lien DMP", MsgBoxStyle.Information)
        End If
        Return initOK
    End Function

    ''' <summary>
    ''' Returns True only on the non-interface path, when the queued send reports DMPOk and messages
    ''' are enabled; every early exit returns the default False.
    ''' </summary>
    Public Function Envoyer_vers_DMP_commun(ByVal nomFichier As String, ByVal typeDoc As String, ByVal typeDocDmp As typeDocumentDMP, ByVal id_doc As Integer, ByVal titreDocument As String, Optional ByVal avecInterface As Boolean = False) As Boolean
        Dim result As tErreursDMP
        ' Mirrors whether the patient is new in the DMP into estNouveauPatient so later steps see
        ' the current patient's state.
        If DMP.dmp.estNouveauPatientDansDMP Then
            DMP.dmp.estNouveauPatient = True
        Else
            DMP.dmp.estNouveauPatient = False
        End If
        ' Without the INS the send stops here, but message display is re-enabled first, as at the
        ' normal end.
        If Not DMP.dmp.recupererINSC Then
            DMP.dmp.afficherMessagesDMP = True
            Exit Function
        End If
        Dim d As DMPLibrary.VIHF.Role = getTypeDocFromCode(typeDoc)
        Dim nomTypeDoc As String = ""
        If d IsNot Nothing Then
            nomTypeDoc = d.displayName
        End If

        ' Only RTF input is converted; for any other extension the caller must already have
        ' written the PDF to cheminImpressionPdfTemporaire, since that path is what gets sent.
        If Path.GetExtension(nomFichier) = ".rtf" Then
            Dim cont As String = ""
            Dim rtfOK As Boolean = False
            Dim t As DateTime = DateTime.Now

            ' Retries while the file is locked by another process, detected by the French system
            ' message text, and returns False once more than 30 seconds have passed; any other
            ' IOException is rethrown.
            While Not rtfOK
                Try
                    Dim fs As FileStream = File.Open(nomFichier, FileMode.Open, FileAccess.Read)
                    cont = StreamUtil.GetStandardStringFromStream(fs, False)
                    fs.Close()
                    rtfOK = True
                Catch ex As IOException
                    If Not ex.Message.Contains("en cours d'utilisation par un autre processus") Then
                        Throw ex
                    Else
                        If DateDiff(DateInterval.Second, t, DateTime.Now) > 30 Then
                            Exit Function
                        End If
                    End If
                End Try
            End While
            ' Renders the RTF text into the temporary PDF, which the steps below reuse.
            If Not ImprimanteUtil.imprimerRTF_PDF_Simple(cont, Function_Renamed.cheminImpressionPdfTemporaire) Then
                Exit Function
            End If
            ' With insAutoCourrier = 1 in the INI, the INS data matrix is stamped first and the
            ' PDF/A conversion runs on the stamped file.
            If GetPrivateProfileInt("courrier", "insAutoCourrier", 0, Filenameini) = 1 Then
                ajoutInsPDF(Function_Renamed.cheminImpressionPdfTemporaire)
                ImprimanteUtil.convertToPdfA1A(Function_Renamed.cheminImpressionPdfTemporaire)
            End If
        End If

        Dim dateCreation As DateTime = DateTime.UtcNow
        Dim nomcorrespondant As String = dateCreation.ToLocalTime.ToString("yyyyMMdd") & Left(nomTypeDoc, 40) & "_" & structures_publiques_dmp.nom.ToUpper & "_" & structures_publiques_dmp.prenom & ".pdf"
        Dim cheminDestinationCorres As String = Function_Renamed.cheminImpressionPdfTemporaire
        Dim nPath As String = cheminDestinationCorres

        ' The interface path passes title, PDF path, table type, id and code to envoyerDocumentDMP
        ' instead of doing the queue steps below, so the function's result stays False there.
        If avecInterface Then
            DMP.dmpInterface.envoyerDocumentDMP(titreDocument, nPath, typeDocDmp,
                                        id_doc, typeDoc)
        Else
            ' The document path and its source table and row are set before verifierDocumentBdd
            ' checks that row.
            DMP.dmp.ancienneInstanceDocument = ""
            DMP.dmp.setDMPParameter("document", nPath)

            DMP.dmp.setDMPParameter("idTableDocument", typeDocDmp)
            DMP.dmp.setDMPParameter("idDocumentDansTable", id_doc)

            DMP.dmp.verifierDocumentBdd(typeDocDmp, id_doc)

            ' After the check, an ANCIENNE_VERSION state clears the previous instance again.
            If DMP.dmp.etatDmp = structures_publiques_dmp.etat_dmp.ANCIENNE_VERSION Then
                DMP.dmp.ancienneInstanceDocument = ""
            End If

            DMP.dmp.setDMPParameter("titreDocument", titreDocument)
            DMP.dmp.setDMPParameter("commentaireDocument", "")
            Dim maintenant As Date = Date.Now
            ' Twelve digits, precise to the second, so two sends in the same second share this
            ' local identifier.
            Dim identifiantDocumentLocal As String = maintenant.ToString("ddMMyyHHmmss")
            Structures_publiques_services.destinataireDocument = "DMP Patient"

            Structures_publiques_services.typeDocument = typeDoc

            Dim alim As Alimentation
            ' Visibility and secret-connection choices come from the module-level option fields;
            ' Nothing means the send cannot start.
            alim = DMP.dmp.initialiserEnvoiDocument(identifiantDocumentLocal, typeDoc, Nothing, optionConnectionSecrete, optionVisiblePatient, optionVisiblePS, optionCacherRepresentants, DMPLibrary.VIHF.tPurposeOfUse.NON_DEFINI, "", False)
            If alim Is Nothing Then
                MessageBox.Show("impossible d'envoyer le document")
                Exit Function
            End If


            ' Test mode skips initialiserService but fakes DMPOk, so the CDA is still built and
            ' queued.
            If Structures_publiques_services.modeSansEnvoiPourGenerationDeTest Then
                result.CodeErreur = "DMPOk"
            Else
                result = alim.initialiserService(DMP.dmp.getInfosDocumentLocal())
            End If
            If result.CodeErreur = "DMPOk" Then
                ' The CDA is built with the UTC time, while the queue call receives the local
                ' time.
                Dim doc As XmlDocument = alim.loadCDADocument(alim.documentPath, maintenant.ToUniversalTime(), Nothing, False)
                result = DMP.dmp.mettreEnFileDEnvoiDocumentCDADansDMP(alim, doc, maintenant)

            End If

            If result.CodeErreur = "DMPOk" And DMP.dmp.afficherMessagesDMP Then
                MessageBox.Show("Document Envoyé")
                Envoyer_vers_DMP_commun = True

            End If
        End If
        ' Runs on every path reaching the end, so a caller that turned messages off must turn them
        ' off again before the next send.
        DMP.dmp.afficherMessagesDMP = True

    End Function

    ''' <summary>
    ''' Writes a stamped copy to the source path plus "2.pdf", for example x.pdf becomes x.pdf2.pdf,
    ''' then replaces the source with it so callers keep the same path.
    ''' </summary>
    Public Sub ajoutInsPDF(cheminImpressionPdfTemporaire As String)
        Dim sourcePdfPath As String = cheminImpressionPdfTemporaire
        Dim destPdfPath As String = cheminImpressionPdfTemporaire & "2.pdf"
        Dim indexPageInsertionINS As Integer = 1

        Dim iosImage As iText.IO.Image.ImageData = Nothing
        Dim individuIns As Structures_publiques_services.INDIVIDU_INS = DMP.Mobjet.ins_individu_courant
        ' Only a qualified first INS history entry gets a code; otherwise the PDF is still
        ' rewritten, just without a stamp.
        If individuIns.ins_histo.Count > 0 AndAlso individuIns.ins_histo(0).statut = Structures_publiques_services.statutIdentite.INS_Qualifiée Then
            Dim qrCode As String = INSservice.creerQrCodeINS(individuIns)
            If qrCode.Length > 0 Then
                ' The INS string becomes a data-matrix bitmap, is saved as PNG into memory, and
                ' its bytes become the iText image.
                Dim bmp As Bitmap = accesINS.getImageDataMatrix(qrCode)
                Using flux As New MemoryStream()
                    bmp.Save(flux, ImageFormat.Png)
                    flux.Position = 0
                    iosImage = iText.IO.Image.ImageDataFactory.Create(flux.ToArray)
                End Using
                bmp.Dispose()
            End If
        End If
        ' Open the source PDF file
        Using lecteurPdf As New PdfReader(sourcePdfPath)
            ' Create the output PDF file
            Using ecrivainPdf As New PdfWriter(destPdfPath)
                Using pdfDoc As New PdfDocument(lecteurPdf, ecrivainPdf)
                    Dim doc As New iText.Layout.Document(pdfDoc)

                    Dim numberOfPages As Integer = pdfDoc.GetNumberOfPages()
                    For pageNum As Integer = 1 To numberOfPages
                        Dim page = pdfDoc.GetPage(pageNum)
                        Dim pdfCanvas As New iText.Kernel.Pdf.Canvas.PdfCanvas(page)
                        ' Only page 1 is stamped, matching indexPageInsertionINS.
                        If pageNum = indexPageInsertionINS AndAlso iosImage IsNot Nothing Then
                            Dim pngImage As New iText.Layout.Element.Image(iosImage)

                            ' Calculer les proportions
                            Dim facteur As Double = 0.264583333
                            ' 14.4 / 0.264583333 / 1.33 gives about 40.9, so the square image is
                            ' about 40.9 points on each side.
                            Dim largeur As Single = 14.4 / facteur / 1.33
                            Dim hauteur As Single = 14.4 / facteur / 1.33

                            ' Left edge at x = 525; the bottom edge sits 30 points below the top
                            ' of the page.
                            pngImage.SetFixedPosition(525, page.GetPageSize().GetTop() - 30)
                            pngImage.SetWidth(largeur) ' Largeur spécifique en points
                            pngImage.SetHeight(hauteur) ' Hauteur spécifique en points
                            doc.Add(pngImage)
                            ' Ajout du texte
                            Dim texte As String = "INS à Scanner"
                            Dim police As Object = iText.Kernel.Font.PdfFontFactory.CreateFont("Helvetica")

                            Dim paragraphe As New iText.Layout.Element.Paragraph(texte) ' Créer un paragraphe avec le texte et la police
                            paragraphe.SetFont(police).SetFontSize(6)
                            paragraphe.SetRotationAngle(Math.PI / 2) ' Faire pivoter horizontalement
                            ' The rotated label starts just right of the image: 525 + 40.9 + 2 ≈
                            ' 567.9.
                            Dim x As Single = 525 + largeur + 2
                            Dim y As Single = page.GetPageSize().GetTop() - 30
                            doc.ShowTextAligned(paragraphe, x, y, pageNum, TextAlignment.LEFT, VerticalAlignment.TOP, Math.PI / 2)
                        End If
                    Next

                    ' Closing the layout document also closes the PdfDocument, which writes the
                    ' output before the Using blocks end.
                    doc.Close()

                End Using
            End Using
        End Using
        ' The original is deleted before the move, so the stamped file takes over its name.
        File.Delete(sourcePdfPath)
        File.Move(destPdfPath, sourcePdfPath)

    End Sub

    ''' <summary>
    ''' Draws identity lines downward from (printX, printY), 20 points apart; the fixed flags mean
    ''' the sex is always appended and the birth-prénoms line never prints.
    ''' </summary>
    Public Sub ajouteTextePatient(doc As iText.Layout.Document, pageNum As Integer, printX As Single, printY As Single, infIns As Structures_publiques_services.INDIVIDU_INS)
        Dim infPat As structures_publiques_cartevitale.donnpatass = teleservices_librairie.getInfosPatientBaseIdent(Declaration.identgene)
        Dim adressePatient As Boolean = True
        Dim naissancePatient As Boolean = True
        Dim sexePatient As Boolean = False
        Dim serviceM0 As Boolean = True
        Dim insPlusPatient As Boolean = False
        Dim nomPrenomNaissanceOK As Boolean = True

        Dim policeTexte As iText.Kernel.Font.PdfFont = iText.Kernel.Font.PdfFontFactory.CreateFont("Helvetica") ' Police Helvetica
        Dim fontSize As Single = 8
        Dim texte As String = ""
        If nomPrenomNaissanceOK Then
            texte = "1er Prénom de Naissance : " & infPat.prenom & vbCrLf & "Nom de Naissance : " & infPat.nomNaissance
        Else
            texte = "Nom de Naissance : " & infPat.nomNaissance & vbCrLf & "1er Prénom de Naissance : " & infPat.prenom
        End If

        Dim paragraphe As New iText.Layout.Element.Paragraph(texte)
        paragraphe.SetFont(policeTexte).SetFontSize(fontSize)
        doc.ShowTextAligned(paragraphe, printX, printY, pageNum, TextAlignment.LEFT, VerticalAlignment.TOP, 0)
        ' The used-names line appears only if a used name exists, falling back to the birth first
        ' name or nom for the missing one.
        If (infPat.prenomUtilise.Length > 0 Or infPat.nomUtilise.Length > 0) AndAlso adressePatient Then
            texte = String.Format("Prénom Utilisé : {0}" & vbCrLf & "Nom Utilisé : {1}", If(infPat.prenomUtilise.Length > 0, infPat.prenomUtilise, infPat.prenom),
                                   If(infPat.nomUtilise.Length > 0, infPat.nomUtilise, infPat.nom))
            printY -= 20
            paragraphe = New iText.Layout.Element.Paragraph(texte).SetFont(policeTexte).SetFontSize(fontSize)
            doc.ShowTextAligned(paragraphe, printX, printY, pageNum, TextAlignment.LEFT, VerticalAlignment.TOP, 0)
        End If
        texte = ""
        ' DateDiff by year counts calendar-year changes, not birthdays: someone born in December
        ' is counted as 1 in the following January.
        Dim ageM0 As Integer = DateDiff(DateInterval.Year, CDate(infPat.datenais), Date.Now)
        If ageM0 >= 18 AndAlso naissancePatient Then
            texte = "Né(e) le " & infPat.datenais
        Else
            texte = "Né(e) le " & infPat.datenais
        End If

        If ageM0 < 18 OrElse Not sexePatient Then
            texte += If(texte <> "", " ", "") & If(infPat.sexe = "F", "Sexe: Féminin", "Sexe: Masculin")
        End If
        printY -= 20
        paragraphe = New iText.Layout.Element.Paragraph(texte).SetFont(policeTexte).SetFontSize(fontSize)
        doc.ShowTextAligned(paragraphe, printX, printY, pageNum, TextAlignment.LEFT, VerticalAlignment.TOP, 0)

        Dim texte1 As String
        ' A qualified INS prints the identifier with its key and NIR or NIA, decided by comparing
        ' the OID with the production NIR OID; otherwise the social security number is printed.
        If infIns.ins_histo.Count > 0 AndAlso infIns.ins_histo(0).statut = Structures_publiques_services.statutIdentite.INS_Qualifiée Then
            Dim typeIns As String = If(infIns.ins_histo(0).OID = DMPLibrary.ServicesDMP.BaseService.oidNIR_Prod, "NIR", "NIA")
            Dim lieuNais As String = If(serviceM0 AndAlso infIns.LieuNaissance.Length > 0, ", INSEE.Nais. : " & infIns.LieuNaissance, "")
            texte1 = "Matricule INS : " & infIns.ins_histo(0).num_identifiant & infIns.ins_histo(0).cle & " (" & typeIns & ")" & lieuNais
        Else
            texte1 = "N° SS : " & infPat.numeroimm
        End If
        printY -= 20
        paragraphe = New iText.Layout.Element.Paragraph(texte1).SetFont(policeTexte).SetFontSize(fontSize)
        doc.ShowTextAligned(paragraphe, printX, printY, pageNum, TextAlignment.LEFT, VerticalAlignment.TOP, 0)

        If infIns.prenoms.Length > 0 AndAlso insPlusPatient Then
            printY -= 20
            texte = "Prénoms de Naissance : " & infIns.prenoms
            paragraphe = New iText.Layout.Element.Paragraph(texte).SetFont(policeTexte).SetFontSize(fontSize)
            doc.ShowTextAligned(paragraphe, printX, printY, pageNum, TextAlignment.LEFT, VerticalAlignment.TOP, 0)
        End If

    End Sub

    ''' <summary>
    ''' Builds a sender with fixed options (no secret connection, visible to patient and
    ''' professionals, representatives not hidden) and returns Nothing if it cannot start, the phone
    ''' is missing, or initialisation did not return DMPOk.
    ''' </summary>
    Public Function creerAlim(dateEnvoi As DateTime, codeTypeDocument As String, Optional forceSansINS As Boolean = False) As ServicesDMP.Alimentation
        DMP.dmp.ancienneInstanceDocument = ""
        Dim identifiantDocumentLocal As String = dateEnvoi.ToString("ddMMyyHHmmss")

        Dim alim As Alimentation
        alim = DMP.dmp.initialiserEnvoiDocument(identifiantDocumentLocal, codeTypeDocument, Nothing, False, True, True, False, DMPLibrary.VIHF.tPurposeOfUse.NON_DEFINI, "", forceSansINS)
        If alim Is Nothing Then
            Return Nothing
        End If
        Dim result As tErreursDMP
        ' The result is checked only at the end, so the INI fields below are filled even when
        ' initialisation failed.
        result = alim.initialiserService(DMP.dmp.getInfosDocumentLocal())
        Dim l As String = Space(255)
        ' GetPrivateProfileString returns the count of characters copied, and Left(l, n) trims the
        ' padded buffer to that length.
        Dim n As Integer = GetPrivateProfileString("licence", "RPPS", "", l, 250, Filenameini)
        BaseService.ident_medecin_effectuant_acte = Left(l, n)
        ' A 12-character RPPS gets an "8" prefix, for example 123456789012 becomes 8123456789012;
        ' this goes into a shared BaseService field, not the instance.
        If BaseService.ident_medecin_effectuant_acte.Length = 12 Then
            BaseService.ident_medecin_effectuant_acte = "8" & BaseService.ident_medecin_effectuant_acte
        End If

        alim.nom_medecin_effectuant_acte = varnomdoc
        alim.prenom_medecin_effectuant_acte = varprenomdoc
        l = Space(255)
        n = GetPrivateProfileString("licence", "telephone", "", l, 255, Filenameini)
        ' Spaces are removed, and an empty phone blocks the send.
        alim.telMedecin = Left(l, n).Replace(" ", "")
        If alim.telMedecin.Length = 0 Then
            MsgBox("Veuillez Renseigner votre Numéro de Téléphone dans les Paramètres (Options Sesam Vitale / Rapport de Réclamation)")
            Return Nothing
        End If
        l = Space(255)
        n = GetPrivateProfileString("licence", "adresse", "", l, 255, Filenameini)
        alim.adresseMedecin = Left(l, n)
        l = Space(255)
        n = GetPrivateProfileString("licence", "cp", "", l, 255, Filenameini)
        ' Each part is prepended, so adresse "1 rue X", cp "75001" and ville "Paris" give "Paris
        ' 75001 1 rue X".
        alim.adresseMedecin = Left(l, n) & " " & alim.adresseMedecin
        l = Space(255)
        n = GetPrivateProfileString("licence", "ville", "", l, 255, Filenameini)
        alim.adresseMedecin = Left(l, n) & " " & alim.adresseMedecin


        If result.CodeErreur = "DMPOk" Then
            Return alim
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' StringWriter reports UTF-16 by default; overriding Encoding makes an XmlWriter on it declare
    ''' utf-8 in the XML header.
    ''' </summary>
    Public Class Utf8StringWriter
        Inherits StringWriter

        Public Overrides ReadOnly Property Encoding() As Encoding
            Get
                Return Encoding.UTF8
            End Get
        End Property

    End Class

End Module
