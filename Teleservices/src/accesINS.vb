' Prepares INS lookups and checks, and renders text as Data Matrix images. appelINS_preparation
' and verifINS_preparation fill the shared teleservice structure, the global NIR and key values
' and the INSservice fields. They then start INSservice.interrogerINS or INSservice.verifierINS
' with the caller's callbacks and form. Both cut a NIR longer than 13 characters into its first 13
' characters and a two-character key, write them back to the globals and compute an empty key with
' getCleNir. getImageDataMatrix draws a square code that getRTFImageDataMatrix turns into RTF
' picture text, and afficheRecapINS shows a patient's stored INS or a popup when none is active.
Option Compare Text

Imports System.Text
Imports System.Xml.Serialization
Imports System.Management
Imports System.Net.NetworkInformation
Imports ZXing
Imports ZXing.Datamatrix
Imports ZXing.Common
Imports System.Drawing.Text

Imports Teleservices.structures_publiques_cartevitale
Imports System.Security.Principal
Imports Teleservices.Structures_publiques_services
Imports System.Windows.Forms
Imports System.Web.Services.Protocols
Imports Teleservices.interface_generale
Imports Teleservices.ServiceICIR

Public Module accesINS

    ''' <summary>
    ''' Prepares and launches an INS lookup. An exception of the preparation, such as a NIR too
    ''' short for its key, goes on to the caller.
    ''' </summary>
    Public Sub appelINS_preparation(
            numPatientBase As String,
                                    nomNaissance As String,
                                    prenom As String,
                                    dateNaissance As String,
                                    sexe As String,
                                    Optional codeLieuNaissance As String = "",
                                    Optional callback_Succes_INS As Structures_publiques_services.BasicCallbackMethode = Nothing,
                                    Optional frmSync As System.Windows.Forms.Form = Nothing,
                                    Optional iniPath As String = Nothing,
                                    Optional typeDoc As String = "",
                                    Optional callback_validation As BasicCallbackMethode = Nothing
            )
        Try
            If iniPath Is Nothing Then
                iniPath = structures_publiques_generales.tcecini
            End If
            compteur = CVcompteur

            Dim parametres As AppelTeleserviceStructure
            ' For IXRANIX without a card, the parameters come from the global patient NIRs instead
            ' of the card.
            If nomApplication = "IXRANIX" Then
                ' With a card present, the structure is built from the card, as in the other
                ' applications.
                If vitale_presente Then
                    parametres = ServiceCommon.InitialiserStructureTeleservice(benec, True)
                Else
                    parametres = New AppelTeleserviceStructure
                    If NIR_Assure Is Nothing Then
                        ' A missing insured NIR ends the call without starting a lookup or calling
                        ' any callback.
                        Return
                    End If
                    ' The split rewrites the global values: a 15-character NIR keeps its first 13
                    ' characters and its last two become Cle_NIR_Assure, while a 14-character one
                    ' makes Substring throw.
                    If NIR_Assure.Length > 13 Then
                        Cle_NIR_Assure = NIR_Assure.Substring(13, 2)
                        NIR_Assure = NIR_Assure.Substring(0, 13)
                    End If
                    parametres.nirAssure = NIR_Assure
                    ' An empty key is computed from the 13-character body with getCleNir.
                    If Cle_NIR_Assure.Length = 0 Then
                        Cle_NIR_Assure = getCleNir(NIR_Assure)
                    End If
                    parametres.cle_nir_assure = Cle_NIR_Assure
                    If NIR_Beneficiaire Is Nothing Then
                        NIR_Beneficiaire = ""
                    End If
                    If NIR_Beneficiaire.Length > 13 Then
                        Cle_NIR_Beneficiaire = NIR_Beneficiaire.Substring(13, 2)
                        NIR_Beneficiaire = NIR_Beneficiaire.Substring(0, 13)
                    End If
                    parametres.nir_beneficiaire = NIR_Beneficiaire
                    ' Unlike the insured key, a beneficiary key of Nothing is also computed, even
                    ' from an empty beneficiary NIR.
                    If Cle_NIR_Beneficiaire Is Nothing Then
                        Cle_NIR_Beneficiaire = getCleNir(NIR_Beneficiaire)
                    ElseIf Cle_NIR_Beneficiaire.Length = 0 Then
                        Cle_NIR_Beneficiaire = getCleNir(NIR_Beneficiaire)
                    End If
                    parametres.cle_nir_beneficiaire = Cle_NIR_Beneficiaire

                    ' Birth date and rank come from the global patient values, not from this
                    ' method's arguments.
                    parametres.dateNaissance = Date_Naissance
                    parametres.rang = rang
                End If
            Else
                ' Other applications take the card path only when vitale_presente is True.
                parametres = ServiceCommon.InitialiserStructureTeleservice(benec, vitale_presente)
            End If
            ServiceCommon.InitialiserServiceDeStructure(parametres)

            INSservice.useVitale = vitale_presente
            INSservice.numPatientBase = numPatientBase

            INSservice.insBENEC = New TraitsDIdentite1
            ' Split on a single space keeps empty entries: "A  B" with two spaces gives the three
            ' first names "A", "" and "B".
            INSservice.insBENEC.Prenom = Split(prenom, " ")
            INSservice.prenoms = INSservice.insBENEC.Prenom
            INSservice.insBENEC.DateNaissance = dateNaissance
            INSservice.insBENEC.NomNaissance = nomNaissance
            INSservice.insBENEC.Sexe = sexe

            INSservice.typeDocumentIdentite = typeDoc

            ' The instance id is read from the given ini file, or from the global one when iniPath
            ' was Nothing.
            ServiceCommon.Numerodinstancelps = ServiceCommon.getInstanceTransCAM(iniPath)
            ' 13-05-2021 pour assouplir le controle des carcatères spéciaux si c'est vide, on met pas le tag
            If codeLieuNaissance.Length = 0 Then
                INSservice.insBENEC.LieuNaissance = Nothing
            Else
                INSservice.insBENEC.LieuNaissance = codeLieuNaissance
            End If

            INSservice.interrogerINS(callback_Succes_INS, frmSync, callback_validation, Nothing)

        Catch ex As Exception
            Throw
        End Try
    End Sub


    ''' <summary>
    ''' Prepares an INS check and starts INSservice.verifierINS. Unlike appelINS_preparation, it
    ''' logs and swallows every exception, including one from the NIR split, so the caller gets no
    ''' sign of failure and no callback from this code.
    ''' </summary>
    Public Sub verifINS_preparation(numPatientBase As String, nom As String, prenom As String, dateNaissance As String, sexe As String, Optional callback As Structures_publiques_services.BasicCallbackMethode = Nothing, Optional frmSync As System.Windows.Forms.Form = Nothing, Optional iniPath As String = Nothing)
        Try

            Dim longueurChaineIni As Integer
            Dim valeurInstanceTranscam As String
            ' GetPrivateProfileString copies the value into this 255-space buffer and returns the
            ' number of characters copied, which Left then uses to drop the leftover spaces.
            valeurInstanceTranscam = Space(255)
            Dim fichierIni As String = If(iniPath, structures_publiques_generales.tcecini)
            longueurChaineIni = GetPrivateProfileString("general", "instanceTranscam", "", valeurInstanceTranscam, 255, fichierIni)
            ' When the key is missing, a new GUID is written to the ini file that was read, so later
            ' calls reuse the same instance id.
            If longueurChaineIni = 0 Then
                valeurInstanceTranscam = Guid.NewGuid.ToString()
                WritePrivateProfileString("general", "instanceTranscam", valeurInstanceTranscam, fichierIni)
            Else
                valeurInstanceTranscam = Left(valeurInstanceTranscam, longueurChaineIni)
            End If

            Dim structureCourant As AppelTeleserviceStructure
            structureCourant = New AppelTeleserviceStructure
            ' CDate parses the text with the current culture; the result is stored as eight date
            ' digits followed by the literal "0000".
            structureCourant.dateNaissance = CDate(dateNaissance).ToString("yyyyMMdd0000")
            structureCourant.nirAssure = NIR_Assure
            ' The structure is handed on here, before the key split below sets nirAssure again and
            ' fills cle_nir_assure.
            ServiceCommon.InitialiserServiceDeStructure(structureCourant)

            INSservice.useVitale = vitale_presente
            INSservice.numPatientBase = numPatientBase


            ' A NIR of Nothing stops here after the structure and INSservice fields were already
            ' set, without starting the check.
            If NIR_Assure Is Nothing Then
                Exit Sub
            End If
            ' Same split as in appelINS_preparation, written back to the global NIR and key.
            If NIR_Assure.Length > 13 Then
                Cle_NIR_Assure = NIR_Assure.Substring(13, 2)
                NIR_Assure = NIR_Assure.Substring(0, 13)
            End If
            structureCourant.nirAssure = NIR_Assure
            If Cle_NIR_Assure.Length = 0 Then
                Cle_NIR_Assure = getCleNir(NIR_Assure)
            End If
            structureCourant.cle_nir_assure = Cle_NIR_Assure

            ' With verificationSansMajINS set, ins_verif and insBENEC keep whatever earlier code
            ' put in them.
            If INSservice.verificationSansMajINS Then

            Else

                INSservice.ins_verif = New ServiceIDIR.Individu
                INSservice.ins_verif.TraitsIdentiteIndividu = New ServiceIDIR.TraitsDIdentite
                ' The whole first-name text goes into ListePrenom and into a single Prenom entry,
                ' so "A B" stays one entry here, while appelINS_preparation would split it in two.
                INSservice.ins_verif.TraitsIdentiteIndividu.ListePrenom = prenom
                INSservice.ins_verif.TraitsIdentiteIndividu.NomNaissance = nom
                INSservice.ins_verif.TraitsIdentiteIndividu.DateNaissance = GetDateText_YYYY_MM_DD_From_DD_MM_YYYY(dateNaissance)
                INSservice.ins_verif.TraitsIdentiteIndividu.Sexe = sexe
                INSservice.ins_verif.TraitsIdentiteIndividu.LieuNaissance = Nothing
                INSservice.insBENEC = New TraitsDIdentite1
                INSservice.insBENEC.Prenom = New String() {""}
                INSservice.insBENEC.Prenom(0) = prenom
                INSservice.insBENEC.DateNaissance = dateNaissance
                INSservice.insBENEC.NomNaissance = nom
                INSservice.insBENEC.Sexe = sexe

                ' INSFourni gets an empty Matricule; this method copies no INS value into it.
                INSservice.ins_verif.INSFourni = New ServiceIDIR.IdentifiantNationalSante
                INSservice.ins_verif.INSFourni.IdIndividu = New ServiceIDIR.Matricule

            End If

            ' Replaces the instance id with the value read or created above, after
            ' InitialiserServiceDeStructure has run.
            ServiceCommon.Numerodinstancelps = valeurInstanceTranscam

            INSservice.verifierINS(callback, frmSync, Nothing)
        Catch ex As Exception
            log("verifierNirINSRecu erreur " & ex.Message & vbNewLine & ex.StackTrace)
        End Try
    End Sub


    Public Function valCar(car As Char) As Integer
        ' U+0001 is encoded as "Shift 1"
        If car = ChrW(1) Then
            Return 1
        End If

        ' Spaces are encoded as 3
        If car = " "c Then
            Return 3
        End If

        ' Digits give the values 4 thru 13 (subtract 44),
        ' capital letters give the values 14 thru 39 (subtract 51).

        If Char.IsDigit(car) Then
            ' "7" has code 55, giving 55 - 44 = 11.
            Return (Asc(car) - 44)
        End If

        ' "Z" has code 90, giving 39; lowercase letters, punctuation and accented characters reach
        ' the final 0 return.
        Dim aVal As Integer = Asc(car)
        If (aVal >= 65 And aVal <= 90) Then
            Return (aVal - 51)
        End If

        ' This func cannot encode char requested
        Return (0)
    End Function

    'Supprime les accents et met le texte en majuscules
    Public Function encodeC40(ByVal data As String) As String

        data = SupprimeTousLesAccents(data)
        data = data.ToUpper()

        Return data

    End Function

    Public Function getImageDataMatrix(texteorigine As String) As System.Drawing.Image
        Dim writer = New BarcodeWriter

        writer.Format = BarcodeFormat.DATA_MATRIX

        Dim opts = New DatamatrixEncodingOptions

        opts.Width = 60 ' px

        opts.Height = 60 ' px

        ' FORCE_SQUARE keeps the symbol square, matching the equal 60 by 60 pixel size.
        opts.SymbolShape = ZXing.Datamatrix.Encoder.SymbolShapeHint.FORCE_SQUARE

        writer.Options = opts

        ' Returns the bitmap drawn by the ZXing writer; getRTFImageDataMatrix disposes it after
        ' use.
        Return writer.Write(texteorigine)
    End Function


    Public Function getRTFImageDataMatrix(texteorigine As String) As String

        Dim PointToCm As Double = 0.264583333
        Dim WidthWmfToCm As Single = 20
        Dim HeightWmfToCm As Single = 20

        ' 20 / 0.264583333 gives about 75.59, used as both the width and the height of the WMF
        ' picture.
        Dim widthW As Single = WidthWmfToCm / (PointToCm)
        Dim heightW As Single = HeightWmfToCm / (PointToCm)

        Dim DataMatrixBitMap = getImageDataMatrix(texteorigine)

        ' The bitmap is disposed once it is turned into RTF text; a Nothing image gives an empty
        ' string.
        If DataMatrixBitMap IsNot Nothing Then
            Dim rtfImage = ePrescription.InsertWmfImage(DataMatrixBitMap, widthW, heightW)
            DataMatrixBitMap.Dispose()
            Return rtfImage
        End If
        Return ""

    End Function

    ''' <summary>
    ''' Shows the patient's INS record only when its first history entry has a status above zero;
    ''' otherwise it shows the popup.
    ''' </summary>
    Public Sub afficheRecapINS(numPatient As String, dateNaissance As String)

        Dim individuInsSQL As Structures_publiques_services.INDIVIDU_INS = structures_publiques_generalesVB.teleservices_lib_dmp.getIndividusINS(numPatient)

        If individuInsSQL.ins_histo.Count > 0 Then
            If individuInsSQL.ins_histo(0).statut > 0 Then

                ' The displayed birth date is the caller's value, replacing the one read from the
                ' record.
                individuInsSQL.DateNaissance = dateNaissance
                Dim recapAfficheIns = New ResultINS(individuInsSQL, Nothing)
                recapAfficheIns.ShowDialog()
                ' A form shown with ShowDialog is not disposed when it closes, so it is disposed
                ' here.
                recapAfficheIns.Dispose()
                Exit Sub

            End If

        End If
        Call structures_publiques_generalesVB.teleservices_librairie.afficherPopUp("Aucun INS Actif pour le patient", PopupErreurType.AppelImpossible, "")

    End Sub

End Module
